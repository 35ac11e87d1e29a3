Partial Class AssemblyForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TotalMaterials As System.Windows.Forms.TextBox
    Friend WithEvents TotalLabor As System.Windows.Forms.TextBox
    Friend WithEvents TotalTax As System.Windows.Forms.TextBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame9 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame8 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MaterialsSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CellEditor As System.Windows.Forms.TextBox
    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents spacer2 As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuloadnewds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents spacew As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _spacer2_2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents spacer As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuupdatecost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents setup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnul1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnul2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuhello As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnusetrate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAssemblyReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuhelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuass As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LoadNewDataSourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AssemblyForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TotalMaterials = New System.Windows.Forms.TextBox
        Me.TotalLabor = New System.Windows.Forms.TextBox
        Me.TotalTax = New System.Windows.Forms.TextBox
        Me.AssemblyName = New System.Windows.Forms.TextBox
        Me.AssemblyDescription = New System.Windows.Forms.TextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.Frame9 = New System.Windows.Forms.GroupBox
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.IdNumber = New System.Windows.Forms.TextBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Text3 = New System.Windows.Forms.TextBox
        Me.FlexGridFrame = New System.Windows.Forms.GroupBox
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MaterialsSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.CellEditor = New System.Windows.Forms.TextBox
        Me.MSHFlexGrid2 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.Notes = New System.Windows.Forms.TextBox
        Me.MaterialsSelectionButton = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.spacer2 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuloadnewds = New System.Windows.Forms.ToolStripMenuItem
        Me.spacew = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.EditCut = New System.Windows.Forms.ToolStripMenuItem
        Me.EditCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.EditPaste = New System.Windows.Forms.ToolStripMenuItem
        Me._spacer2_2 = New System.Windows.Forms.ToolStripSeparator
        Me.EditSelect = New System.Windows.Forms.ToolStripMenuItem
        Me.spacer = New System.Windows.Forms.ToolStripSeparator
        Me.EditInsert = New System.Windows.Forms.ToolStripMenuItem
        Me.EditDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuupdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuupdatecost = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuResale = New System.Windows.Forms.ToolStripMenuItem
        Me.setup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnul1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnul2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuhello = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusetrate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAssemblyReport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuhelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuass = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LoadNewDataSourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Frame1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.FlexGridFrame.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.MSHFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame6.SuspendLayout()
        CType(Me.spacer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TotalMaterials
        '
        Me.TotalMaterials.AcceptsReturn = True
        Me.TotalMaterials.BackColor = System.Drawing.SystemColors.Window
        Me.TotalMaterials.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TotalMaterials.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalMaterials.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TotalMaterials.Location = New System.Drawing.Point(200, 448)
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
        'TotalLabor
        '
        Me.TotalLabor.AcceptsReturn = True
        Me.TotalLabor.BackColor = System.Drawing.SystemColors.Window
        Me.TotalLabor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TotalLabor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalLabor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TotalLabor.Location = New System.Drawing.Point(352, 448)
        Me.TotalLabor.MaxLength = 0
        Me.TotalLabor.Name = "TotalLabor"
        Me.TotalLabor.ReadOnly = True
        Me.TotalLabor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TotalLabor.Size = New System.Drawing.Size(97, 20)
        Me.TotalLabor.TabIndex = 3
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
        Me.TotalTax.Location = New System.Drawing.Point(496, 448)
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
        Me.AssemblyName.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.AssemblyName, "Return/Enter To Select")
        '
        'AssemblyDescription
        '
        Me.AssemblyDescription.AcceptsReturn = True
        Me.AssemblyDescription.BackColor = System.Drawing.SystemColors.Window
        Me.AssemblyDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AssemblyDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AssemblyDescription.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssemblyDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AssemblyDescription.Location = New System.Drawing.Point(296, 59)
        Me.AssemblyDescription.MaxLength = 255
        Me.AssemblyDescription.Multiline = True
        Me.AssemblyDescription.Name = "AssemblyDescription"
        Me.AssemblyDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AssemblyDescription.Size = New System.Drawing.Size(289, 129)
        Me.AssemblyDescription.TabIndex = 17
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Frame1.Controls.Add(Me.Frame5)
        Me.Frame1.Controls.Add(Me.Frame3)
        Me.Frame1.Controls.Add(Me.FlexGridFrame)
        Me.Frame1.Controls.Add(Me.Frame6)
        Me.Frame1.Controls.Add(Me.MaterialsSelectionButton)
        Me.Frame1.Controls.Add(Me.Command2)
        Me.Frame1.Controls.Add(Me.TotalMaterials)
        Me.Frame1.Controls.Add(Me.TotalLabor)
        Me.Frame1.Controls.Add(Me.TotalTax)
        Me.Frame1.Controls.Add(Me.txtTotal)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(0, 24)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(793, 503)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Frame5.Controls.Add(Me.Frame9)
        Me.Frame5.Controls.Add(Me.Frame8)
        Me.Frame5.Controls.Add(Me.Frame7)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 16)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(273, 153)
        Me.Frame5.TabIndex = 18
        Me.Frame5.TabStop = False
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Frame9.Controls.Add(Me.txtDate)
        Me.Frame9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(16, 72)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(129, 41)
        Me.Frame9.TabIndex = 23
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Date"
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
        Me.txtDate.TabIndex = 24
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Frame8.Controls.Add(Me.AssemblyName)
        Me.Frame8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(16, 8)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(233, 57)
        Me.Frame8.TabIndex = 21
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Assembly Name"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Frame7.Controls.Add(Me.IdNumber)
        Me.Frame7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(152, 72)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(97, 41)
        Me.Frame7.TabIndex = 19
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "IdNumber"
        '
        'IdNumber
        '
        Me.IdNumber.AcceptsReturn = True
        Me.IdNumber.BackColor = System.Drawing.SystemColors.Window
        Me.IdNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.IdNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IdNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.IdNumber.Location = New System.Drawing.Point(8, 16)
        Me.IdNumber.MaxLength = 0
        Me.IdNumber.Name = "IdNumber"
        Me.IdNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IdNumber.Size = New System.Drawing.Size(81, 20)
        Me.IdNumber.TabIndex = 20
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Frame3.Controls.Add(Me.Text3)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(288, 16)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(305, 153)
        Me.Frame3.TabIndex = 11
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Assembly Description"
        '
        'Text3
        '
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.SystemColors.Window
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(8, 16)
        Me.Text3.MaxLength = 0
        Me.Text3.Multiline = True
        Me.Text3.Name = "Text3"
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(289, 129)
        Me.Text3.TabIndex = 12
        '
        'FlexGridFrame
        '
        Me.FlexGridFrame.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FlexGridFrame.ContextMenuStrip = Me.ContextMenuStrip2
        Me.FlexGridFrame.Controls.Add(Me.CellEditor)
        Me.FlexGridFrame.Controls.Add(Me.MSHFlexGrid2)
        Me.FlexGridFrame.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlexGridFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlexGridFrame.Location = New System.Drawing.Point(8, 208)
        Me.FlexGridFrame.Name = "FlexGridFrame"
        Me.FlexGridFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlexGridFrame.Size = New System.Drawing.Size(777, 233)
        Me.FlexGridFrame.TabIndex = 8
        Me.FlexGridFrame.TabStop = False
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MaterialsSelectionToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripSeparator1, Me.ToolStripMenuItem6, Me.ToolStripSeparator2, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStrip2.ShowImageMargin = False
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(149, 176)
        '
        'MaterialsSelectionToolStripMenuItem
        '
        Me.MaterialsSelectionToolStripMenuItem.Name = "MaterialsSelectionToolStripMenuItem"
        Me.MaterialsSelectionToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.MaterialsSelectionToolStripMenuItem.Text = "Materials Selection"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(145, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem3.Text = "Cut &Row"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem4.Text = "&Copy Row"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem5.Text = "&Paste Row"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(145, 6)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem6.Text = "&Select All"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(145, 6)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem7.Text = "&Insert Row"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem8.Text = "&Delete Row(s)"
        '
        'CellEditor
        '
        Me.CellEditor.AcceptsReturn = True
        Me.CellEditor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CellEditor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CellEditor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CellEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CellEditor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CellEditor.Location = New System.Drawing.Point(424, 40)
        Me.CellEditor.MaxLength = 0
        Me.CellEditor.Name = "CellEditor"
        Me.CellEditor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CellEditor.Size = New System.Drawing.Size(89, 13)
        Me.CellEditor.TabIndex = 9
        Me.CellEditor.TabStop = False
        Me.CellEditor.Text = "CellEditor"
        Me.CellEditor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CellEditor.Visible = False
        '
        'MSHFlexGrid2
        '
        Me.MSHFlexGrid2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.MSHFlexGrid2.DataSource = Nothing
        Me.MSHFlexGrid2.Location = New System.Drawing.Point(8, 16)
        Me.MSHFlexGrid2.Name = "MSHFlexGrid2"
        Me.MSHFlexGrid2.OcxState = CType(resources.GetObject("MSHFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSHFlexGrid2.Size = New System.Drawing.Size(761, 209)
        Me.MSHFlexGrid2.TabIndex = 10
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Frame6.Controls.Add(Me.Notes)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(600, 16)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(177, 153)
        Me.Frame6.TabIndex = 7
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Notes"
        '
        'Notes
        '
        Me.Notes.AcceptsReturn = True
        Me.Notes.BackColor = System.Drawing.SystemColors.Window
        Me.Notes.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Notes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Notes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Notes.Location = New System.Drawing.Point(8, 16)
        Me.Notes.MaxLength = 255
        Me.Notes.Multiline = True
        Me.Notes.Name = "Notes"
        Me.Notes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Notes.Size = New System.Drawing.Size(161, 129)
        Me.Notes.TabIndex = 25
        '
        'MaterialsSelectionButton
        '
        Me.MaterialsSelectionButton.BackColor = System.Drawing.SystemColors.Control
        Me.MaterialsSelectionButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaterialsSelectionButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaterialsSelectionButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaterialsSelectionButton.Location = New System.Drawing.Point(248, 176)
        Me.MaterialsSelectionButton.Name = "MaterialsSelectionButton"
        Me.MaterialsSelectionButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MaterialsSelectionButton.Size = New System.Drawing.Size(113, 25)
        Me.MaterialsSelectionButton.TabIndex = 6
        Me.MaterialsSelectionButton.Text = "Material Selection"
        Me.MaterialsSelectionButton.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(400, 176)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(105, 25)
        Me.Command2.TabIndex = 5
        Me.Command2.Text = "Close"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'txtTotal
        '
        Me.txtTotal.AcceptsReturn = True
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotal.Location = New System.Drawing.Point(632, 448)
        Me.txtTotal.MaxLength = 0
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotal.Size = New System.Drawing.Size(105, 20)
        Me.txtTotal.TabIndex = 1
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(33, 17)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Labor:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(48, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(193, 17)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Hrly Rate"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(200, 472)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Total Materials"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(352, 472)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(105, 25)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Total Labor"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(496, 472)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(97, 17)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Total Tax"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(632, 472)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(97, 17)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "TOTAL"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.EditMenu, Me.mnuupdate, Me.setup, Me.mnuReport, Me.mnuhelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainMenu1.Size = New System.Drawing.Size(792, 24)
        Me.MainMenu1.TabIndex = 18
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuloadnewds, Me.spacew, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuloadnewds
        '
        Me.mnuloadnewds.Name = "mnuloadnewds"
        Me.mnuloadnewds.Size = New System.Drawing.Size(189, 22)
        Me.mnuloadnewds.Text = "&Load New Datasource"
        '
        'spacew
        '
        Me.spacew.Name = "spacew"
        Me.spacew.Size = New System.Drawing.Size(186, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(189, 22)
        Me.mnuExit.Text = "&Exit"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditCut, Me.EditCopy, Me.EditPaste, Me._spacer2_2, Me.EditSelect, Me.spacer, Me.EditInsert, Me.EditDelete})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(39, 20)
        Me.EditMenu.Text = "&Edit"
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
        '_spacer2_2
        '
        Me._spacer2_2.Name = "_spacer2_2"
        Me._spacer2_2.Size = New System.Drawing.Size(143, 6)
        '
        'EditSelect
        '
        Me.EditSelect.Name = "EditSelect"
        Me.EditSelect.Size = New System.Drawing.Size(146, 22)
        Me.EditSelect.Text = "&Select All"
        '
        'spacer
        '
        Me.spacer.Name = "spacer"
        Me.spacer.Size = New System.Drawing.Size(143, 6)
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
        'mnuupdate
        '
        Me.mnuupdate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuupdatecost, Me.mnuResale})
        Me.mnuupdate.Name = "mnuupdate"
        Me.mnuupdate.Size = New System.Drawing.Size(88, 20)
        Me.mnuupdate.Text = "&UpdatePrices"
        '
        'mnuupdatecost
        '
        Me.mnuupdatecost.Name = "mnuupdatecost"
        Me.mnuupdatecost.Size = New System.Drawing.Size(107, 22)
        Me.mnuupdatecost.Text = "&Cost"
        '
        'mnuResale
        '
        Me.mnuResale.Name = "mnuResale"
        Me.mnuResale.Size = New System.Drawing.Size(107, 22)
        Me.mnuResale.Text = "&Resale"
        '
        'setup
        '
        Me.setup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnul1, Me.mnul2, Me.mnuhello, Me.mnusetrate})
        Me.setup.Name = "setup"
        Me.setup.Size = New System.Drawing.Size(75, 20)
        Me.setup.Text = "&Labor Rate"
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
        'mnusetrate
        '
        Me.mnusetrate.Name = "mnusetrate"
        Me.mnusetrate.Size = New System.Drawing.Size(243, 22)
        Me.mnusetrate.Text = "  &Set Hrly Rate"
        Me.mnusetrate.Visible = False
        '
        'mnuReport
        '
        Me.mnuReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAssemblyReport})
        Me.mnuReport.Name = "mnuReport"
        Me.mnuReport.Size = New System.Drawing.Size(59, 20)
        Me.mnuReport.Text = "&Reports"
        '
        'mnuAssemblyReport
        '
        Me.mnuAssemblyReport.Name = "mnuAssemblyReport"
        Me.mnuAssemblyReport.Size = New System.Drawing.Size(163, 22)
        Me.mnuAssemblyReport.Text = "&Assembly Report"
        '
        'mnuhelp
        '
        Me.mnuhelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuass})
        Me.mnuhelp.Name = "mnuhelp"
        Me.mnuhelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuhelp.Text = "&Help"
        '
        'mnuass
        '
        Me.mnuass.Name = "mnuass"
        Me.mnuass.Size = New System.Drawing.Size(152, 22)
        Me.mnuass.Text = "&Assemblys"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadNewDataSourceToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(166, 54)
        '
        'LoadNewDataSourceToolStripMenuItem
        '
        Me.LoadNewDataSourceToolStripMenuItem.Name = "LoadNewDataSourceToolStripMenuItem"
        Me.LoadNewDataSourceToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.LoadNewDataSourceToolStripMenuItem.Text = "&Load New DataSource"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(162, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'AssemblyForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(792, 528)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.AssemblyDescription)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(80, 87)
        Me.MaximizeBox = False
        Me.Name = "AssemblyForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AssemblyForm"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.FlexGridFrame.ResumeLayout(False)
        Me.FlexGridFrame.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.MSHFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        CType(Me.spacer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
