Partial Class TV3
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf TreeView3_Load
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Item1")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SubSection1", New System.Windows.Forms.TreeNode() {TreeNode1})
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node9")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SubSection2", New System.Windows.Forms.TreeNode() {TreeNode3})
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node10")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node11")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node12")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node13")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node8", New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode6, TreeNode7, TreeNode8})
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Group1", New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode4, TreeNode9})
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node14")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node17")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node18")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node19")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node6", New System.Windows.Forms.TreeNode() {TreeNode11, TreeNode12, TreeNode13, TreeNode14})
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node15")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node7", New System.Windows.Forms.TreeNode() {TreeNode16})
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node16")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node2", New System.Windows.Forms.TreeNode() {TreeNode18})
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Section 1", New System.Windows.Forms.TreeNode() {TreeNode10, TreeNode15, TreeNode17, TreeNode19})
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node3")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node4")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node5")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Section2", New System.Windows.Forms.TreeNode() {TreeNode21, TreeNode22, TreeNode23})
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Section3")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node4")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("mdb", New System.Windows.Forms.TreeNode() {TreeNode20, TreeNode24, TreeNode25, TreeNode26})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TV3))
        Me._Frame2_0 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TreeView3 = New System.Windows.Forms.TreeView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddCategoruToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddSubSectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.AddSpaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteHighlightedItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me._Frame2_1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.SectionName = New System.Windows.Forms.TextBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me._lblFieldLabel_18 = New System.Windows.Forms.Label
        Me._lblFieldLabel_17 = New System.Windows.Forms.Label
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtMarkUp = New System.Windows.Forms.TextBox
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.txtTax = New System.Windows.Forms.TextBox
        Me.txtLabRate = New System.Windows.Forms.TextBox
        Me.txtMatCost = New System.Windows.Forms.TextBox
        Me.txtUnit = New System.Windows.Forms.TextBox
        Me.txtCatalogNo = New System.Windows.Forms.TextBox
        Me.txtMfr = New System.Windows.Forms.TextBox
        Me._lblFieldLabel_19 = New System.Windows.Forms.Label
        Me._lblFieldLabel_16 = New System.Windows.Forms.Label
        Me._lblFieldLabel_15 = New System.Windows.Forms.Label
        Me._lblFieldLabel_14 = New System.Windows.Forms.Label
        Me._lblFieldLabel_11 = New System.Windows.Forms.Label
        Me._lblFieldLabel_1 = New System.Windows.Forms.Label
        Me._lblFieldLabel_0 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.Frame2 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.lblFieldLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuLoadDS = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuAddSection = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuAddSubSection = New System.Windows.Forms.MenuItem
        Me.mnuAddItem = New System.Windows.Forms.MenuItem
        Me.space1 = New System.Windows.Forms.MenuItem
        Me.mnuAddSpace = New System.Windows.Forms.MenuItem
        Me.space2 = New System.Windows.Forms.MenuItem
        Me.mnuDeleteHighlight = New System.Windows.Forms.MenuItem
        Me.mnuView = New System.Windows.Forms.MenuItem
        Me.mnuSmallFnt = New System.Windows.Forms.MenuItem
        Me.mnuMediumFnts = New System.Windows.Forms.MenuItem
        Me.mnuLargeFnt = New System.Windows.Forms.MenuItem
        Me.mnuGroupRevisions = New System.Windows.Forms.MenuItem
        Me.mnuMarkup = New System.Windows.Forms.MenuItem
        Me.mnuMatPricing = New System.Windows.Forms.MenuItem
        Me.mnutaxrevision = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me._Frame2_0.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me._Frame2_1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.Frame2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFieldLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Frame2_0
        '
        Me._Frame2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_0.Controls.Add(Me.Label17)
        Me._Frame2_0.Controls.Add(Me.Label16)
        Me._Frame2_0.Controls.Add(Me.Label15)
        Me._Frame2_0.Controls.Add(Me.Label14)
        Me._Frame2_0.Controls.Add(Me.Label13)
        Me._Frame2_0.Controls.Add(Me.Label10)
        Me._Frame2_0.Controls.Add(Me.Label12)
        Me._Frame2_0.Controls.Add(Me.Label9)
        Me._Frame2_0.Controls.Add(Me.Label8)
        Me._Frame2_0.Controls.Add(Me.Label7)
        Me._Frame2_0.Controls.Add(Me.Label5)
        Me._Frame2_0.Controls.Add(Me.TreeView3)
        Me._Frame2_0.Controls.Add(Me._Frame2_1)
        Me._Frame2_0.Controls.Add(Me.Label6)
        Me._Frame2_0.Controls.Add(Me.Label2)
        Me._Frame2_0.Controls.Add(Me.Label4)
        Me._Frame2_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame2_0.Location = New System.Drawing.Point(1, 1)
        Me._Frame2_0.Name = "_Frame2_0"
        Me._Frame2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_0.Size = New System.Drawing.Size(737, 648)
        Me._Frame2_0.TabIndex = 1
        Me._Frame2_0.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Label17.Location = New System.Drawing.Point(405, 105)
        Me.Label17.Margin = New System.Windows.Forms.Padding(0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(0, 13)
        Me.Label17.TabIndex = 43
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Label16.Location = New System.Drawing.Point(405, 92)
        Me.Label16.Margin = New System.Windows.Forms.Padding(0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(0, 13)
        Me.Label16.TabIndex = 42
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Label15.Location = New System.Drawing.Point(405, 79)
        Me.Label15.Margin = New System.Windows.Forms.Padding(0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(0, 13)
        Me.Label15.TabIndex = 41
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Label14.Location = New System.Drawing.Point(401, 66)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(0, 13)
        Me.Label14.TabIndex = 40
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Label13.Location = New System.Drawing.Point(401, 46)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(0, 13)
        Me.Label13.TabIndex = 39
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Label10.Location = New System.Drawing.Point(400, 26)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(0, 13)
        Me.Label10.TabIndex = 38
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(408, 566)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(300, 13)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Shift && G to add Group"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(407, 605)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(300, 13)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "Shift && <space bar> to add space"
        Me.Label9.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(407, 592)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(300, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Shift &&  I  to add Item"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(407, 579)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(300, 13)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Shift && S to Add SubSection"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(408, 553)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(300, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Shift && C to add Section/Category"
        '
        'TreeView3
        '
        Me.TreeView3.AllowDrop = True
        Me.TreeView3.BackColor = System.Drawing.SystemColors.Window
        Me.TreeView3.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TreeView3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView3.HotTracking = True
        Me.TreeView3.LabelEdit = True
        Me.TreeView3.Location = New System.Drawing.Point(8, 16)
        Me.TreeView3.Name = "TreeView3"
        TreeNode1.Name = "Node6"
        TreeNode1.Text = "Item1"
        TreeNode2.Name = "Node5"
        TreeNode2.Text = "SubSection1"
        TreeNode3.Name = "Node9"
        TreeNode3.Text = "Node9"
        TreeNode4.Name = "Node7"
        TreeNode4.Text = "SubSection2"
        TreeNode5.Name = "Node10"
        TreeNode5.Text = "Node10"
        TreeNode6.Name = "Node11"
        TreeNode6.Text = "Node11"
        TreeNode7.Name = "Node12"
        TreeNode7.Text = "Node12"
        TreeNode8.Name = "Node13"
        TreeNode8.Text = "Node13"
        TreeNode9.Name = "Node8"
        TreeNode9.Text = "Node8"
        TreeNode10.Name = ""
        TreeNode10.Text = "Group1"
        TreeNode11.Name = "Node14"
        TreeNode11.Text = "Node14"
        TreeNode12.Name = "Node17"
        TreeNode12.Text = "Node17"
        TreeNode13.Name = "Node18"
        TreeNode13.Text = "Node18"
        TreeNode14.Name = "Node19"
        TreeNode14.Text = "Node19"
        TreeNode15.Name = ""
        TreeNode15.Text = "Node6"
        TreeNode16.Name = "Node15"
        TreeNode16.Text = "Node15"
        TreeNode17.Name = ""
        TreeNode17.Text = "Node7"
        TreeNode18.Name = "Node16"
        TreeNode18.Text = "Node16"
        TreeNode19.Name = ""
        TreeNode19.Text = "Node2"
        TreeNode20.Name = ""
        TreeNode20.Text = "Section 1"
        TreeNode21.Name = ""
        TreeNode21.Text = "Node3"
        TreeNode22.Name = ""
        TreeNode22.Text = "Node4"
        TreeNode23.Name = ""
        TreeNode23.Text = "Node5"
        TreeNode24.Name = ""
        TreeNode24.Text = "Section2"
        TreeNode25.Name = "Node3"
        TreeNode25.Text = "Section3"
        TreeNode26.Name = "Node4"
        TreeNode26.Text = "Node4"
        TreeNode27.ForeColor = System.Drawing.Color.Black
        TreeNode27.Name = ""
        TreeNode27.Text = "mdb"
        Me.TreeView3.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode27})
        Me.TreeView3.Size = New System.Drawing.Size(384, 608)
        Me.TreeView3.TabIndex = 8
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddCategoruToolStripMenuItem, Me.AddGroupToolStripMenuItem, Me.AddSubSectionToolStripMenuItem, Me.AddItemToolStripMenuItem, Me.ToolStripMenuItem1, Me.AddSpaceToolStripMenuItem, Me.ToolStripMenuItem2, Me.DeleteHighlightedItemToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(212, 148)
        '
        'AddCategoruToolStripMenuItem
        '
        Me.AddCategoruToolStripMenuItem.Name = "AddCategoruToolStripMenuItem"
        Me.AddCategoruToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.AddCategoruToolStripMenuItem.Text = "Add &Section"
        '
        'AddGroupToolStripMenuItem
        '
        Me.AddGroupToolStripMenuItem.Name = "AddGroupToolStripMenuItem"
        Me.AddGroupToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.AddGroupToolStripMenuItem.Text = "Add &Group"
        '
        'AddSubSectionToolStripMenuItem
        '
        Me.AddSubSectionToolStripMenuItem.Name = "AddSubSectionToolStripMenuItem"
        Me.AddSubSectionToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.AddSubSectionToolStripMenuItem.Text = "Add S&ubSection"
        '
        'AddItemToolStripMenuItem
        '
        Me.AddItemToolStripMenuItem.Name = "AddItemToolStripMenuItem"
        Me.AddItemToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.AddItemToolStripMenuItem.Text = "Add &Item"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(208, 6)
        '
        'AddSpaceToolStripMenuItem
        '
        Me.AddSpaceToolStripMenuItem.Name = "AddSpaceToolStripMenuItem"
        Me.AddSpaceToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.AddSpaceToolStripMenuItem.Text = "Add & Space"
        Me.AddSpaceToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(208, 6)
        Me.ToolStripMenuItem2.Visible = False
        '
        'DeleteHighlightedItemToolStripMenuItem
        '
        Me.DeleteHighlightedItemToolStripMenuItem.Name = "DeleteHighlightedItemToolStripMenuItem"
        Me.DeleteHighlightedItemToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.DeleteHighlightedItemToolStripMenuItem.Text = "&Delete Highlighted Object"
        '
        '_Frame2_1
        '
        Me._Frame2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_1.Controls.Add(Me.GroupBox1)
        Me._Frame2_1.Controls.Add(Me.Frame1)
        Me._Frame2_1.Controls.Add(Me.Frame3)
        Me._Frame2_1.Controls.Add(Me.Frame4)
        Me._Frame2_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame2_1.Location = New System.Drawing.Point(398, 121)
        Me._Frame2_1.Name = "_Frame2_1"
        Me._Frame2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_1.Size = New System.Drawing.Size(329, 385)
        Me._Frame2_1.TabIndex = 2
        Me._Frame2_1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(313, 41)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(80, 15)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(225, 20)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(65, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Group"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(10, 114)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(313, 41)
        Me.Frame1.TabIndex = 25
        Me.Frame1.TabStop = False
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(80, 15)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(225, 20)
        Me.Text2.TabIndex = 0
        Me.Text2.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "SubSection"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.SectionName)
        Me.Frame3.Controls.Add(Me.Text1)
        Me.Frame3.Controls.Add(Me._lblFieldLabel_18)
        Me.Frame3.Controls.Add(Me._lblFieldLabel_17)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 16)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(313, 56)
        Me.Frame3.TabIndex = 20
        Me.Frame3.TabStop = False
        '
        'SectionName
        '
        Me.SectionName.AcceptsReturn = True
        Me.SectionName.BackColor = System.Drawing.SystemColors.Window
        Me.SectionName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SectionName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SectionName.Location = New System.Drawing.Point(75, 24)
        Me.SectionName.MaxLength = 0
        Me.SectionName.Name = "SectionName"
        Me.SectionName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionName.Size = New System.Drawing.Size(225, 20)
        Me.SectionName.TabIndex = 0
        Me.SectionName.TabStop = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(80, 8)
        Me.Text1.MaxLength = 6
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(44, 20)
        Me.Text1.TabIndex = 0
        Me.Text1.TabStop = False
        Me.Text1.Visible = False
        '
        '_lblFieldLabel_18
        '
        Me._lblFieldLabel_18.AutoSize = True
        Me._lblFieldLabel_18.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFieldLabel_18.Location = New System.Drawing.Point(4, 26)
        Me._lblFieldLabel_18.Name = "_lblFieldLabel_18"
        Me._lblFieldLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_18.Size = New System.Drawing.Size(70, 14)
        Me._lblFieldLabel_18.TabIndex = 24
        Me._lblFieldLabel_18.Text = "SectionName"
        Me._lblFieldLabel_18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFieldLabel_17
        '
        Me._lblFieldLabel_17.AutoSize = True
        Me._lblFieldLabel_17.BackColor = System.Drawing.Color.Transparent
        Me._lblFieldLabel_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFieldLabel_17.Location = New System.Drawing.Point(27, 8)
        Me._lblFieldLabel_17.Name = "_lblFieldLabel_17"
        Me._lblFieldLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_17.Size = New System.Drawing.Size(52, 14)
        Me._lblFieldLabel_17.TabIndex = 23
        Me._lblFieldLabel_17.Text = "Section #"
        Me._lblFieldLabel_17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFieldLabel_17.Visible = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.TextBox2)
        Me.Frame4.Controls.Add(Me.Label22)
        Me.Frame4.Controls.Add(Me.txtMarkUp)
        Me.Frame4.Controls.Add(Me.txtDescription)
        Me.Frame4.Controls.Add(Me.txtTax)
        Me.Frame4.Controls.Add(Me.txtLabRate)
        Me.Frame4.Controls.Add(Me.txtMatCost)
        Me.Frame4.Controls.Add(Me.txtUnit)
        Me.Frame4.Controls.Add(Me.txtCatalogNo)
        Me.Frame4.Controls.Add(Me.txtMfr)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_19)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_16)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_15)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_14)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_11)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_1)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_0)
        Me.Frame4.Controls.Add(Me.Label1)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(10, 155)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(313, 217)
        Me.Frame4.TabIndex = 3
        Me.Frame4.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(209, 66)
        Me.TextBox2.MaxLength = 0
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox2.Size = New System.Drawing.Size(88, 20)
        Me.TextBox2.TabIndex = 39
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Enabled = False
        Me.Label22.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(174, 66)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(29, 20)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Resale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Price"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtMarkUp
        '
        Me.txtMarkUp.AcceptsReturn = True
        Me.txtMarkUp.BackColor = System.Drawing.SystemColors.Window
        Me.txtMarkUp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMarkUp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMarkUp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMarkUp.Location = New System.Drawing.Point(80, 138)
        Me.txtMarkUp.MaxLength = 0
        Me.txtMarkUp.Name = "txtMarkUp"
        Me.txtMarkUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMarkUp.Size = New System.Drawing.Size(44, 20)
        Me.txtMarkUp.TabIndex = 6
        '
        'txtDescription
        '
        Me.txtDescription.AcceptsReturn = True
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescription.Location = New System.Drawing.Point(80, 16)
        Me.txtDescription.MaxLength = 35
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription.Size = New System.Drawing.Size(225, 20)
        Me.txtDescription.TabIndex = 1
        Me.txtDescription.TabStop = False
        '
        'txtTax
        '
        Me.txtTax.AcceptsReturn = True
        Me.txtTax.BackColor = System.Drawing.SystemColors.Window
        Me.txtTax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTax.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTax.Location = New System.Drawing.Point(80, 114)
        Me.txtTax.MaxLength = 0
        Me.txtTax.Name = "txtTax"
        Me.txtTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTax.Size = New System.Drawing.Size(88, 20)
        Me.txtTax.TabIndex = 5
        '
        'txtLabRate
        '
        Me.txtLabRate.AcceptsReturn = True
        Me.txtLabRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabRate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLabRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabRate.Location = New System.Drawing.Point(80, 91)
        Me.txtLabRate.MaxLength = 0
        Me.txtLabRate.Name = "txtLabRate"
        Me.txtLabRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabRate.Size = New System.Drawing.Size(88, 20)
        Me.txtLabRate.TabIndex = 4
        '
        'txtMatCost
        '
        Me.txtMatCost.AcceptsReturn = True
        Me.txtMatCost.BackColor = System.Drawing.SystemColors.Window
        Me.txtMatCost.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMatCost.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMatCost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMatCost.Location = New System.Drawing.Point(80, 66)
        Me.txtMatCost.MaxLength = 0
        Me.txtMatCost.Name = "txtMatCost"
        Me.txtMatCost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMatCost.Size = New System.Drawing.Size(88, 20)
        Me.txtMatCost.TabIndex = 3
        '
        'txtUnit
        '
        Me.txtUnit.AcceptsReturn = True
        Me.txtUnit.BackColor = System.Drawing.SystemColors.Window
        Me.txtUnit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUnit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUnit.Location = New System.Drawing.Point(80, 42)
        Me.txtUnit.MaxLength = 3
        Me.txtUnit.Name = "txtUnit"
        Me.txtUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUnit.Size = New System.Drawing.Size(30, 20)
        Me.txtUnit.TabIndex = 2
        '
        'txtCatalogNo
        '
        Me.txtCatalogNo.AcceptsReturn = True
        Me.txtCatalogNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCatalogNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCatalogNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCatalogNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCatalogNo.Location = New System.Drawing.Point(80, 186)
        Me.txtCatalogNo.MaxLength = 20
        Me.txtCatalogNo.Name = "txtCatalogNo"
        Me.txtCatalogNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCatalogNo.Size = New System.Drawing.Size(220, 20)
        Me.txtCatalogNo.TabIndex = 38
        '
        'txtMfr
        '
        Me.txtMfr.AcceptsReturn = True
        Me.txtMfr.BackColor = System.Drawing.SystemColors.Window
        Me.txtMfr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMfr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMfr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMfr.Location = New System.Drawing.Point(80, 162)
        Me.txtMfr.MaxLength = 8
        Me.txtMfr.Name = "txtMfr"
        Me.txtMfr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMfr.Size = New System.Drawing.Size(88, 20)
        Me.txtMfr.TabIndex = 7
        '
        '_lblFieldLabel_19
        '
        Me._lblFieldLabel_19.AutoSize = True
        Me._lblFieldLabel_19.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFieldLabel_19.Location = New System.Drawing.Point(37, 141)
        Me._lblFieldLabel_19.Name = "_lblFieldLabel_19"
        Me._lblFieldLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_19.Size = New System.Drawing.Size(43, 14)
        Me._lblFieldLabel_19.TabIndex = 19
        Me._lblFieldLabel_19.Text = "MarkUp"
        Me._lblFieldLabel_19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFieldLabel_16
        '
        Me._lblFieldLabel_16.AutoSize = True
        Me._lblFieldLabel_16.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFieldLabel_16.Location = New System.Drawing.Point(51, 116)
        Me._lblFieldLabel_16.Name = "_lblFieldLabel_16"
        Me._lblFieldLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_16.Size = New System.Drawing.Size(25, 14)
        Me._lblFieldLabel_16.TabIndex = 18
        Me._lblFieldLabel_16.Text = "Tax"
        Me._lblFieldLabel_16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFieldLabel_15
        '
        Me._lblFieldLabel_15.AutoSize = True
        Me._lblFieldLabel_15.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFieldLabel_15.Location = New System.Drawing.Point(20, 94)
        Me._lblFieldLabel_15.Name = "_lblFieldLabel_15"
        Me._lblFieldLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_15.Size = New System.Drawing.Size(60, 14)
        Me._lblFieldLabel_15.TabIndex = 17
        Me._lblFieldLabel_15.Text = "Labor Rate"
        Me._lblFieldLabel_15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFieldLabel_14
        '
        Me._lblFieldLabel_14.AutoSize = True
        Me._lblFieldLabel_14.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFieldLabel_14.Location = New System.Drawing.Point(10, 69)
        Me._lblFieldLabel_14.Name = "_lblFieldLabel_14"
        Me._lblFieldLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_14.Size = New System.Drawing.Size(69, 14)
        Me._lblFieldLabel_14.TabIndex = 16
        Me._lblFieldLabel_14.Text = "Material Cost"
        Me._lblFieldLabel_14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFieldLabel_11
        '
        Me._lblFieldLabel_11.AutoSize = True
        Me._lblFieldLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFieldLabel_11.Location = New System.Drawing.Point(19, 19)
        Me._lblFieldLabel_11.Name = "_lblFieldLabel_11"
        Me._lblFieldLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_11.Size = New System.Drawing.Size(61, 14)
        Me._lblFieldLabel_11.TabIndex = 15
        Me._lblFieldLabel_11.Text = "Description"
        Me._lblFieldLabel_11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFieldLabel_1
        '
        Me._lblFieldLabel_1.AutoSize = True
        Me._lblFieldLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFieldLabel_1.Location = New System.Drawing.Point(27, 189)
        Me._lblFieldLabel_1.Name = "_lblFieldLabel_1"
        Me._lblFieldLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_1.Size = New System.Drawing.Size(52, 14)
        Me._lblFieldLabel_1.TabIndex = 14
        Me._lblFieldLabel_1.Text = "Catalog #"
        Me._lblFieldLabel_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFieldLabel_0
        '
        Me._lblFieldLabel_0.AutoSize = True
        Me._lblFieldLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFieldLabel_0.Location = New System.Drawing.Point(5, 165)
        Me._lblFieldLabel_0.Name = "_lblFieldLabel_0"
        Me._lblFieldLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_0.Size = New System.Drawing.Size(75, 14)
        Me._lblFieldLabel_0.TabIndex = 13
        Me._lblFieldLabel_0.Text = "Manufacturer "
        Me._lblFieldLabel_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(48, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(25, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Unit"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(264, 624)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(147, 16)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "label 6"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(408, 531)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(300, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Ctrl && LeftMouseButton to Drag&&Drop Items to New Location"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(408, 509)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(124, 12)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "DblClick to Edit"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuGroupRevisions, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLoadDS, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuLoadDS
        '
        Me.mnuLoadDS.Index = 0
        Me.mnuLoadDS.Text = "&Load New DataSource"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "&Expand All"
        Me.MenuItem3.Visible = False
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "Collapse All"
        Me.MenuItem4.Visible = False
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "-"
        Me.MenuItem5.Visible = False
        '
        'mnuExit
        '
        Me.mnuExit.Index = 5
        Me.mnuExit.Text = "&Exit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAddSection, Me.MenuItem1, Me.mnuAddSubSection, Me.mnuAddItem, Me.space1, Me.mnuAddSpace, Me.space2, Me.mnuDeleteHighlight})
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuAddSection
        '
        Me.mnuAddSection.Index = 0
        Me.mnuAddSection.Text = "Add &Section"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "Add &Group"
        '
        'mnuAddSubSection
        '
        Me.mnuAddSubSection.Index = 2
        Me.mnuAddSubSection.Text = "Add S&ubSection"
        '
        'mnuAddItem
        '
        Me.mnuAddItem.Index = 3
        Me.mnuAddItem.Text = "Add &Item"
        '
        'space1
        '
        Me.space1.Index = 4
        Me.space1.Text = "-"
        '
        'mnuAddSpace
        '
        Me.mnuAddSpace.Index = 5
        Me.mnuAddSpace.Text = "Add & Space"
        Me.mnuAddSpace.Visible = False
        '
        'space2
        '
        Me.space2.Index = 6
        Me.space2.Text = "-"
        Me.space2.Visible = False
        '
        'mnuDeleteHighlight
        '
        Me.mnuDeleteHighlight.Index = 7
        Me.mnuDeleteHighlight.Text = "&Delete Highlighted Object"
        '
        'mnuView
        '
        Me.mnuView.Index = 2
        Me.mnuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSmallFnt, Me.mnuMediumFnts, Me.mnuLargeFnt})
        Me.mnuView.Text = "&View"
        '
        'mnuSmallFnt
        '
        Me.mnuSmallFnt.Index = 0
        Me.mnuSmallFnt.Text = "&Small Fonts"
        '
        'mnuMediumFnts
        '
        Me.mnuMediumFnts.Index = 1
        Me.mnuMediumFnts.Text = "&Medium Fonts"
        '
        'mnuLargeFnt
        '
        Me.mnuLargeFnt.Index = 2
        Me.mnuLargeFnt.Text = "&Large Fonts"
        '
        'mnuGroupRevisions
        '
        Me.mnuGroupRevisions.Index = 3
        Me.mnuGroupRevisions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMarkup, Me.mnuMatPricing, Me.mnutaxrevision})
        Me.mnuGroupRevisions.Text = "&Group Revisions"
        '
        'mnuMarkup
        '
        Me.mnuMarkup.Index = 0
        Me.mnuMarkup.Text = "&Markups "
        '
        'mnuMatPricing
        '
        Me.mnuMatPricing.Index = 1
        Me.mnuMatPricing.Text = "Material &Costs"
        '
        'mnutaxrevision
        '
        Me.mnutaxrevision.Index = 2
        Me.mnutaxrevision.Text = "&Taxes"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 4
        Me.mnuHelp.Text = "&Help"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16)) 'blank stand-in for the x.png art the .resx lacks
        Me.ImageList1.Images.SetKeyName(0, "x.png")
        '
        'TV3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(737, 670)
        Me.Controls.Add(Me._Frame2_0)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "TV3"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DataSource Maintenance "
        Me._Frame2_0.ResumeLayout(False)
        Me._Frame2_0.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me._Frame2_1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        CType(Me.Frame2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFieldLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
