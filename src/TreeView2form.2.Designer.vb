Partial Class TreeView2form
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TreeView2form))
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node3")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node6")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node7")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node2")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node2", New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode4, TreeNode5, TreeNode6})
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node3")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node4")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node5")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node0", New System.Windows.Forms.TreeNode() {TreeNode8, TreeNode9, TreeNode10})
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node0", New System.Windows.Forms.TreeNode() {TreeNode7, TreeNode11})
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node6")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node1", New System.Windows.Forms.TreeNode() {TreeNode2})
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node7")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node8")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node5", New System.Windows.Forms.TreeNode() {TreeNode20, TreeNode21})
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node1")
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Frame2_0 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TreeView3 = New System.Windows.Forms.TreeView()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me._Frame2_1 = New System.Windows.Forms.GroupBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me._txtSectionName_1 = New System.Windows.Forms.TextBox()
        Me._lblFieldLabel_18 = New System.Windows.Forms.Label()
        Me._lblFieldLabel_17 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me._txtmarkup_1 = New System.Windows.Forms.TextBox()
        Me._txtTax_1 = New System.Windows.Forms.TextBox()
        Me._txtLabrate_1 = New System.Windows.Forms.TextBox()
        Me._txtMatcost_1 = New System.Windows.Forms.TextBox()
        Me._txtUnit_1 = New System.Windows.Forms.TextBox()
        Me._txtDescription_1 = New System.Windows.Forms.TextBox()
        Me._txtCatalogno_1 = New System.Windows.Forms.TextBox()
        Me._txtMfr_1 = New System.Windows.Forms.TextBox()
        Me._lblFieldLabel_19 = New System.Windows.Forms.Label()
        Me._lblFieldLabel_16 = New System.Windows.Forms.Label()
        Me._lblFieldLabel_15 = New System.Windows.Forms.Label()
        Me._lblFieldLabel_14 = New System.Windows.Forms.Label()
        Me._lblFieldLabel_11 = New System.Windows.Forms.Label()
        Me._lblFieldLabel_1 = New System.Windows.Forms.Label()
        Me._lblFieldLabel_0 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Frame2 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.lblFieldLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtCatalogno = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtDescription = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtLabrate = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtMatcost = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtMfr = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtSectionName = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtTax = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtUnit = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtmarkup = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuLoadDS = New System.Windows.Forms.MenuItem()
        Me.mnuExit = New System.Windows.Forms.MenuItem()
        Me.mnuEdit = New System.Windows.Forms.MenuItem()
        Me.mnuAddSection = New System.Windows.Forms.MenuItem()
        Me.mnuAddSubSection = New System.Windows.Forms.MenuItem()
        Me.mnuAddItem = New System.Windows.Forms.MenuItem()
        Me.space1 = New System.Windows.Forms.MenuItem()
        Me.mnuAddSpace = New System.Windows.Forms.MenuItem()
        Me.space2 = New System.Windows.Forms.MenuItem()
        Me.mnuDeleteHighlight = New System.Windows.Forms.MenuItem()
        Me.mnuView = New System.Windows.Forms.MenuItem()
        Me.mnuSmallFnt = New System.Windows.Forms.MenuItem()
        Me.mnuMediumFnts = New System.Windows.Forms.MenuItem()
        Me.mnuLargeFnt = New System.Windows.Forms.MenuItem()
        Me.mnuGroupRevisions = New System.Windows.Forms.MenuItem()
        Me.mnuMarkup = New System.Windows.Forms.MenuItem()
        Me.mnuMatPricing = New System.Windows.Forms.MenuItem()
        Me.mnutaxrevision = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._Frame2_0.SuspendLayout()
        Me._Frame2_1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.Frame2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFieldLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCatalogno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLabrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMatcost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMfr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSectionName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtmarkup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Frame2_0
        '
        Me._Frame2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_0.Controls.Add(Me.Label10)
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
        Me.Frame2.SetIndex(Me._Frame2_0, CType(0, Short))
        Me._Frame2_0.Location = New System.Drawing.Point(0, 0)
        Me._Frame2_0.Name = "_Frame2_0"
        Me._Frame2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_0.Size = New System.Drawing.Size(737, 648)
        Me._Frame2_0.TabIndex = 0
        Me._Frame2_0.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(408, 617)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(300, 13)
        Me.Label10.TabIndex = 36
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(408, 604)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(300, 13)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "Shift && <space bar> to add space"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(408, 591)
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
        Me.Label7.Location = New System.Drawing.Point(408, 578)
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
        Me.Label5.Location = New System.Drawing.Point(408, 565)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(300, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Shift && C to add Section/Category"
        '
        'TreeView3
        '
        Me.TreeView3.AllowDrop = True
        Me.TreeView3.ContextMenu = Me.ContextMenu1
        Me.TreeView3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView3.HotTracking = True
        Me.TreeView3.LabelEdit = True
        Me.TreeView3.Location = New System.Drawing.Point(8, 16)
        Me.TreeView3.Name = "TreeView3"
        TreeNode3.Name = ""
        TreeNode3.Text = "Node3"
        TreeNode4.Name = ""
        TreeNode4.Text = "Node6"
        TreeNode5.Name = ""
        TreeNode5.Text = "Node7"
        TreeNode6.Name = ""
        TreeNode6.Text = "Node2"
        TreeNode7.Name = ""
        TreeNode7.Text = "Node2"
        TreeNode8.Name = ""
        TreeNode8.Text = "Node3"
        TreeNode9.Name = ""
        TreeNode9.Text = "Node4"
        TreeNode10.Name = ""
        TreeNode10.Text = "Node5"
        TreeNode11.Name = ""
        TreeNode11.Text = "Node0"
        TreeNode1.Name = ""
        TreeNode1.Text = "Node0"
        TreeNode2.Name = ""
        TreeNode2.Text = "Node6"
        TreeNode19.Name = ""
        TreeNode19.Text = "Node1"
        TreeNode20.Name = ""
        TreeNode20.Text = "Node7"
        TreeNode21.Name = ""
        TreeNode21.Text = "Node8"
        TreeNode18.Name = ""
        TreeNode18.Text = "Node5"
        TreeNode22.Name = ""
        TreeNode22.Text = "Node1"
        Me.TreeView3.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode19, TreeNode18, TreeNode22})
        Me.TreeView3.Size = New System.Drawing.Size(384, 608)
        Me.TreeView3.TabIndex = 31
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem3, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem2, Me.MenuItem4})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Add &Section"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "Add S&ubSection"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 2
        Me.MenuItem5.Text = "Add &Item"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = "-"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 4
        Me.MenuItem7.Text = "Add & Space"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 5
        Me.MenuItem2.Text = "-"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 6
        Me.MenuItem4.Text = "&Delete Highlighted Object"
        '
        '_Frame2_1
        '
        Me._Frame2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_1.Controls.Add(Me.Frame1)
        Me._Frame2_1.Controls.Add(Me.Frame3)
        Me._Frame2_1.Controls.Add(Me.Frame4)
        Me._Frame2_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.SetIndex(Me._Frame2_1, CType(1, Short))
        Me._Frame2_1.Location = New System.Drawing.Point(400, 160)
        Me._Frame2_1.Name = "_Frame2_1"
        Me._Frame2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_1.Size = New System.Drawing.Size(329, 345)
        Me._Frame2_1.TabIndex = 2
        Me._Frame2_1.TabStop = False
        Me._Frame2_1.Text = "Details"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 72)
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
        Me.Text2.Location = New System.Drawing.Point(80, 16)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(225, 20)
        Me.Text2.TabIndex = 27
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "SubSection"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Text1)
        Me.Frame3.Controls.Add(Me._txtSectionName_1)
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
        Me.Text1.TabIndex = 22
        Me.Text1.Visible = False
        '
        '_txtSectionName_1
        '
        Me._txtSectionName_1.AcceptsReturn = True
        Me._txtSectionName_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtSectionName_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSectionName_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSectionName_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSectionName.SetIndex(Me._txtSectionName_1, CType(1, Short))
        Me._txtSectionName_1.Location = New System.Drawing.Point(80, 24)
        Me._txtSectionName_1.MaxLength = 0
        Me._txtSectionName_1.Name = "_txtSectionName_1"
        Me._txtSectionName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSectionName_1.Size = New System.Drawing.Size(225, 20)
        Me._txtSectionName_1.TabIndex = 21
        '
        '_lblFieldLabel_18
        '
        Me._lblFieldLabel_18.AutoSize = True
        Me._lblFieldLabel_18.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_18, CType(18, Short))
        Me._lblFieldLabel_18.Location = New System.Drawing.Point(9, 24)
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
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_17, CType(17, Short))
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
        Me.Frame4.Controls.Add(Me._txtmarkup_1)
        Me.Frame4.Controls.Add(Me._txtTax_1)
        Me.Frame4.Controls.Add(Me._txtLabrate_1)
        Me.Frame4.Controls.Add(Me._txtMatcost_1)
        Me.Frame4.Controls.Add(Me._txtUnit_1)
        Me.Frame4.Controls.Add(Me._txtDescription_1)
        Me.Frame4.Controls.Add(Me._txtCatalogno_1)
        Me.Frame4.Controls.Add(Me._txtMfr_1)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_19)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_16)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_15)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_14)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_11)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_1)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_0)
        Me.Frame4.Controls.Add(Me.Label1)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 112)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(313, 217)
        Me.Frame4.TabIndex = 3
        Me.Frame4.TabStop = False
        '
        '_txtmarkup_1
        '
        Me._txtmarkup_1.AcceptsReturn = True
        Me._txtmarkup_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtmarkup_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtmarkup_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtmarkup_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtmarkup.SetIndex(Me._txtmarkup_1, CType(1, Short))
        Me._txtmarkup_1.Location = New System.Drawing.Point(80, 138)
        Me._txtmarkup_1.MaxLength = 0
        Me._txtmarkup_1.Name = "_txtmarkup_1"
        Me._txtmarkup_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtmarkup_1.Size = New System.Drawing.Size(44, 20)
        Me._txtmarkup_1.TabIndex = 11
        '
        '_txtTax_1
        '
        Me._txtTax_1.AcceptsReturn = True
        Me._txtTax_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtTax_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTax_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTax_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTax.SetIndex(Me._txtTax_1, CType(1, Short))
        Me._txtTax_1.Location = New System.Drawing.Point(80, 114)
        Me._txtTax_1.MaxLength = 0
        Me._txtTax_1.Name = "_txtTax_1"
        Me._txtTax_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTax_1.Size = New System.Drawing.Size(88, 20)
        Me._txtTax_1.TabIndex = 10
        '
        '_txtLabrate_1
        '
        Me._txtLabrate_1.AcceptsReturn = True
        Me._txtLabrate_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtLabrate_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLabrate_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLabrate_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabrate.SetIndex(Me._txtLabrate_1, CType(1, Short))
        Me._txtLabrate_1.Location = New System.Drawing.Point(80, 90)
        Me._txtLabrate_1.MaxLength = 0
        Me._txtLabrate_1.Name = "_txtLabrate_1"
        Me._txtLabrate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLabrate_1.Size = New System.Drawing.Size(88, 20)
        Me._txtLabrate_1.TabIndex = 9
        '
        '_txtMatcost_1
        '
        Me._txtMatcost_1.AcceptsReturn = True
        Me._txtMatcost_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtMatcost_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMatcost_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMatcost_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMatcost.SetIndex(Me._txtMatcost_1, CType(1, Short))
        Me._txtMatcost_1.Location = New System.Drawing.Point(80, 64)
        Me._txtMatcost_1.MaxLength = 0
        Me._txtMatcost_1.Name = "_txtMatcost_1"
        Me._txtMatcost_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMatcost_1.Size = New System.Drawing.Size(88, 20)
        Me._txtMatcost_1.TabIndex = 8
        '
        '_txtUnit_1
        '
        Me._txtUnit_1.AcceptsReturn = True
        Me._txtUnit_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtUnit_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtUnit_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUnit_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUnit.SetIndex(Me._txtUnit_1, CType(1, Short))
        Me._txtUnit_1.Location = New System.Drawing.Point(80, 40)
        Me._txtUnit_1.MaxLength = 3
        Me._txtUnit_1.Name = "_txtUnit_1"
        Me._txtUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtUnit_1.Size = New System.Drawing.Size(30, 20)
        Me._txtUnit_1.TabIndex = 7
        '
        '_txtDescription_1
        '
        Me._txtDescription_1.AcceptsReturn = True
        Me._txtDescription_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtDescription_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDescription_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDescription_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescription.SetIndex(Me._txtDescription_1, CType(1, Short))
        Me._txtDescription_1.Location = New System.Drawing.Point(80, 16)
        Me._txtDescription_1.MaxLength = 35
        Me._txtDescription_1.Name = "_txtDescription_1"
        Me._txtDescription_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDescription_1.Size = New System.Drawing.Size(225, 20)
        Me._txtDescription_1.TabIndex = 6
        '
        '_txtCatalogno_1
        '
        Me._txtCatalogno_1.AcceptsReturn = True
        Me._txtCatalogno_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtCatalogno_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCatalogno_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCatalogno_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCatalogno.SetIndex(Me._txtCatalogno_1, CType(1, Short))
        Me._txtCatalogno_1.Location = New System.Drawing.Point(80, 186)
        Me._txtCatalogno_1.MaxLength = 20
        Me._txtCatalogno_1.Name = "_txtCatalogno_1"
        Me._txtCatalogno_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCatalogno_1.Size = New System.Drawing.Size(220, 20)
        Me._txtCatalogno_1.TabIndex = 5
        '
        '_txtMfr_1
        '
        Me._txtMfr_1.AcceptsReturn = True
        Me._txtMfr_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtMfr_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMfr_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMfr_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMfr.SetIndex(Me._txtMfr_1, CType(1, Short))
        Me._txtMfr_1.Location = New System.Drawing.Point(80, 162)
        Me._txtMfr_1.MaxLength = 8
        Me._txtMfr_1.Name = "_txtMfr_1"
        Me._txtMfr_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMfr_1.Size = New System.Drawing.Size(88, 20)
        Me._txtMfr_1.TabIndex = 4
        '
        '_lblFieldLabel_19
        '
        Me._lblFieldLabel_19.AutoSize = True
        Me._lblFieldLabel_19.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_19, CType(19, Short))
        Me._lblFieldLabel_19.Location = New System.Drawing.Point(37, 138)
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
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_16, CType(16, Short))
        Me._lblFieldLabel_16.Location = New System.Drawing.Point(55, 114)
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
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_15, CType(15, Short))
        Me._lblFieldLabel_15.Location = New System.Drawing.Point(23, 90)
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
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_14, CType(14, Short))
        Me._lblFieldLabel_14.Location = New System.Drawing.Point(12, 64)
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
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_11, CType(11, Short))
        Me._lblFieldLabel_11.Location = New System.Drawing.Point(24, 18)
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
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_1, CType(1, Short))
        Me._lblFieldLabel_1.Location = New System.Drawing.Point(27, 186)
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
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_0, CType(0, Short))
        Me._lblFieldLabel_0.Location = New System.Drawing.Point(7, 162)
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
        Me.Label1.Location = New System.Drawing.Point(48, 42)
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
        Me.Label2.Location = New System.Drawing.Point(408, 543)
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
        Me.Label4.Location = New System.Drawing.Point(408, 520)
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
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLoadDS, Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuLoadDS
        '
        Me.mnuLoadDS.Index = 0
        Me.mnuLoadDS.Text = "&Load New DataSource"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 1
        Me.mnuExit.Text = "&Exit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAddSection, Me.mnuAddSubSection, Me.mnuAddItem, Me.space1, Me.mnuAddSpace, Me.space2, Me.mnuDeleteHighlight})
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuAddSection
        '
        Me.mnuAddSection.Index = 0
        Me.mnuAddSection.Text = "Add &Section"
        '
        'mnuAddSubSection
        '
        Me.mnuAddSubSection.Index = 1
        Me.mnuAddSubSection.Text = "Add S&ubSection"
        '
        'mnuAddItem
        '
        Me.mnuAddItem.Index = 2
        Me.mnuAddItem.Text = "Add &Item"
        '
        'space1
        '
        Me.space1.Index = 3
        Me.space1.Text = "-"
        '
        'mnuAddSpace
        '
        Me.mnuAddSpace.Index = 4
        Me.mnuAddSpace.Text = "Add & Space"
        '
        'space2
        '
        Me.space2.Index = 5
        Me.space2.Text = "-"
        '
        'mnuDeleteHighlight
        '
        Me.mnuDeleteHighlight.Index = 6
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'TreeView2form
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(737, 649)
        Me.Controls.Add(Me._Frame2_0)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(130, 78)
        Me.Menu = Me.MainMenu1
        Me.Name = "TreeView2form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DataSource Maintenance "
        Me._Frame2_0.ResumeLayout(False)
        Me._Frame2_1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        CType(Me.Frame2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFieldLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCatalogno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLabrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMatcost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMfr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSectionName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtmarkup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
