Partial Friend Class TV2EstAssembly
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TV2EstAssembly))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Frame2_1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me._txtMfr_1 = New System.Windows.Forms.TextBox
        Me._txtCatalogno_1 = New System.Windows.Forms.TextBox
        Me._txtDescription_1 = New System.Windows.Forms.TextBox
        Me._txtUnit_1 = New System.Windows.Forms.TextBox
        Me.Shape1 = New System.Windows.Forms.Label
        Me._txtMatcost_1 = New System.Windows.Forms.TextBox
        Me._txtLabrate_1 = New System.Windows.Forms.TextBox
        Me._txtTax_1 = New System.Windows.Forms.TextBox
        Me._txtmarkup_1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._lblFieldLabel_0 = New System.Windows.Forms.Label
        Me._lblFieldLabel_1 = New System.Windows.Forms.Label
        Me._lblFieldLabel_11 = New System.Windows.Forms.Label
        Me._lblFieldLabel_14 = New System.Windows.Forms.Label
        Me._lblFieldLabel_15 = New System.Windows.Forms.Label
        Me._lblFieldLabel_16 = New System.Windows.Forms.Label
        Me._lblFieldLabel_19 = New System.Windows.Forms.Label
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.SectionName = New System.Windows.Forms.TextBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me._lblFieldLabel_17 = New System.Windows.Forms.Label
        Me._lblFieldLabel_18 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Command1 = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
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
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuEst = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEstAsm = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSmallFnts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMediumFnts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLargeFnts = New System.Windows.Forms.ToolStripMenuItem
        Me._Frame2_1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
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
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Frame2_1
        '
        Me._Frame2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_1.Controls.Add(Me.GroupBox1)
        Me._Frame2_1.Controls.Add(Me.Frame5)
        Me._Frame2_1.Controls.Add(Me.Frame4)
        Me._Frame2_1.Controls.Add(Me.Frame3)
        Me._Frame2_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.SetIndex(Me._Frame2_1, CType(1, Short))
        Me._Frame2_1.Location = New System.Drawing.Point(420, 35)
        Me._Frame2_1.Name = "_Frame2_1"
        Me._Frame2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_1.Size = New System.Drawing.Size(329, 386)
        Me._Frame2_1.TabIndex = 3
        Me._Frame2_1.TabStop = False
        Me._Frame2_1.Text = "Details"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(11, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(317, 41)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(77, 13)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(225, 20)
        Me.TextBox1.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "GroupName"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.TextBox2)
        Me.Frame5.Controls.Add(Me.Label22)
        Me.Frame5.Controls.Add(Me._txtMfr_1)
        Me.Frame5.Controls.Add(Me._txtCatalogno_1)
        Me.Frame5.Controls.Add(Me._txtDescription_1)
        Me.Frame5.Controls.Add(Me._txtUnit_1)
        Me.Frame5.Controls.Add(Me.Shape1)
        Me.Frame5.Controls.Add(Me._txtMatcost_1)
        Me.Frame5.Controls.Add(Me._txtLabrate_1)
        Me.Frame5.Controls.Add(Me._txtTax_1)
        Me.Frame5.Controls.Add(Me._txtmarkup_1)
        Me.Frame5.Controls.Add(Me.Label1)
        Me.Frame5.Controls.Add(Me._lblFieldLabel_0)
        Me.Frame5.Controls.Add(Me._lblFieldLabel_1)
        Me.Frame5.Controls.Add(Me._lblFieldLabel_11)
        Me.Frame5.Controls.Add(Me._lblFieldLabel_14)
        Me.Frame5.Controls.Add(Me._lblFieldLabel_15)
        Me.Frame5.Controls.Add(Me._lblFieldLabel_16)
        Me.Frame5.Controls.Add(Me._lblFieldLabel_19)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 154)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(317, 217)
        Me.Frame5.TabIndex = 12
        Me.Frame5.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(212, 64)
        Me.TextBox2.MaxLength = 0
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox2.Size = New System.Drawing.Size(88, 20)
        Me.TextBox2.TabIndex = 45
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Enabled = False
        Me.Label22.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(177, 64)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(29, 20)
        Me.Label22.TabIndex = 46
        Me.Label22.Text = "Resale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Price"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtMfr_1
        '
        Me._txtMfr_1.AcceptsReturn = True
        Me._txtMfr_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtMfr_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMfr_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMfr_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMfr.SetIndex(Me._txtMfr_1, CType(1, Short))
        Me._txtMfr_1.Location = New System.Drawing.Point(80, 162)
        Me._txtMfr_1.MaxLength = 0
        Me._txtMfr_1.Name = "_txtMfr_1"
        Me._txtMfr_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMfr_1.Size = New System.Drawing.Size(88, 20)
        Me._txtMfr_1.TabIndex = 20
        '
        '_txtCatalogno_1
        '
        Me._txtCatalogno_1.AcceptsReturn = True
        Me._txtCatalogno_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtCatalogno_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCatalogno_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCatalogno_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCatalogno.SetIndex(Me._txtCatalogno_1, CType(1, Short))
        Me._txtCatalogno_1.Location = New System.Drawing.Point(80, 186)
        Me._txtCatalogno_1.MaxLength = 0
        Me._txtCatalogno_1.Name = "_txtCatalogno_1"
        Me._txtCatalogno_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCatalogno_1.Size = New System.Drawing.Size(220, 20)
        Me._txtCatalogno_1.TabIndex = 19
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
        Me._txtDescription_1.MaxLength = 0
        Me._txtDescription_1.Name = "_txtDescription_1"
        Me._txtDescription_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDescription_1.Size = New System.Drawing.Size(225, 20)
        Me._txtDescription_1.TabIndex = 18
        '
        '_txtUnit_1
        '
        Me._txtUnit_1.AcceptsReturn = True
        Me._txtUnit_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtUnit_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtUnit_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUnit_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUnit.SetIndex(Me._txtUnit_1, CType(1, Short))
        Me._txtUnit_1.Location = New System.Drawing.Point(80, 40)
        Me._txtUnit_1.MaxLength = 0
        Me._txtUnit_1.Name = "_txtUnit_1"
        Me._txtUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtUnit_1.Size = New System.Drawing.Size(30, 20)
        Me._txtUnit_1.TabIndex = 17
        '
        'Shape1
        '
        Me.Shape1.BackColor = System.Drawing.SystemColors.Control
        Me.Shape1.Location = New System.Drawing.Point(-2, 219)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Size = New System.Drawing.Size(49, 10)
        Me.Shape1.TabIndex = 13
        '
        '_txtMatcost_1
        '
        Me._txtMatcost_1.AcceptsReturn = True
        Me._txtMatcost_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtMatcost_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMatcost_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMatcost_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMatcost.SetIndex(Me._txtMatcost_1, CType(1, Short))
        Me._txtMatcost_1.Location = New System.Drawing.Point(80, 64)
        Me._txtMatcost_1.MaxLength = 0
        Me._txtMatcost_1.Name = "_txtMatcost_1"
        Me._txtMatcost_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMatcost_1.Size = New System.Drawing.Size(88, 20)
        Me._txtMatcost_1.TabIndex = 16
        '
        '_txtLabrate_1
        '
        Me._txtLabrate_1.AcceptsReturn = True
        Me._txtLabrate_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtLabrate_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLabrate_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLabrate_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabrate.SetIndex(Me._txtLabrate_1, CType(1, Short))
        Me._txtLabrate_1.Location = New System.Drawing.Point(80, 90)
        Me._txtLabrate_1.MaxLength = 0
        Me._txtLabrate_1.Name = "_txtLabrate_1"
        Me._txtLabrate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLabrate_1.Size = New System.Drawing.Size(88, 20)
        Me._txtLabrate_1.TabIndex = 15
        '
        '_txtTax_1
        '
        Me._txtTax_1.AcceptsReturn = True
        Me._txtTax_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtTax_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTax_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTax_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTax.SetIndex(Me._txtTax_1, CType(1, Short))
        Me._txtTax_1.Location = New System.Drawing.Point(80, 114)
        Me._txtTax_1.MaxLength = 0
        Me._txtTax_1.Name = "_txtTax_1"
        Me._txtTax_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTax_1.Size = New System.Drawing.Size(88, 20)
        Me._txtTax_1.TabIndex = 14
        '
        '_txtmarkup_1
        '
        Me._txtmarkup_1.AcceptsReturn = True
        Me._txtmarkup_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtmarkup_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtmarkup_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtmarkup_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtmarkup.SetIndex(Me._txtmarkup_1, CType(1, Short))
        Me._txtmarkup_1.Location = New System.Drawing.Point(80, 138)
        Me._txtmarkup_1.MaxLength = 0
        Me._txtmarkup_1.Name = "_txtmarkup_1"
        Me._txtmarkup_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtmarkup_1.Size = New System.Drawing.Size(44, 20)
        Me._txtmarkup_1.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(48, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(25, 17)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Unit"
        '
        '_lblFieldLabel_0
        '
        Me._lblFieldLabel_0.AutoSize = True
        Me._lblFieldLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_0, CType(0, Short))
        Me._lblFieldLabel_0.Location = New System.Drawing.Point(7, 162)
        Me._lblFieldLabel_0.Name = "_lblFieldLabel_0"
        Me._lblFieldLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_0.Size = New System.Drawing.Size(75, 14)
        Me._lblFieldLabel_0.TabIndex = 27
        Me._lblFieldLabel_0.Text = "Manufacturer "
        Me._lblFieldLabel_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFieldLabel_1
        '
        Me._lblFieldLabel_1.AutoSize = True
        Me._lblFieldLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_1, CType(1, Short))
        Me._lblFieldLabel_1.Location = New System.Drawing.Point(25, 186)
        Me._lblFieldLabel_1.Name = "_lblFieldLabel_1"
        Me._lblFieldLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_1.Size = New System.Drawing.Size(55, 14)
        Me._lblFieldLabel_1.TabIndex = 26
        Me._lblFieldLabel_1.Text = "Catalogno"
        Me._lblFieldLabel_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFieldLabel_11
        '
        Me._lblFieldLabel_11.AutoSize = True
        Me._lblFieldLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_11, CType(11, Short))
        Me._lblFieldLabel_11.Location = New System.Drawing.Point(24, 18)
        Me._lblFieldLabel_11.Name = "_lblFieldLabel_11"
        Me._lblFieldLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_11.Size = New System.Drawing.Size(61, 14)
        Me._lblFieldLabel_11.TabIndex = 25
        Me._lblFieldLabel_11.Text = "Description"
        Me._lblFieldLabel_11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFieldLabel_14
        '
        Me._lblFieldLabel_14.AutoSize = True
        Me._lblFieldLabel_14.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_14, CType(14, Short))
        Me._lblFieldLabel_14.Location = New System.Drawing.Point(12, 64)
        Me._lblFieldLabel_14.Name = "_lblFieldLabel_14"
        Me._lblFieldLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_14.Size = New System.Drawing.Size(69, 14)
        Me._lblFieldLabel_14.TabIndex = 24
        Me._lblFieldLabel_14.Text = "Material Cost"
        Me._lblFieldLabel_14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFieldLabel_15
        '
        Me._lblFieldLabel_15.AutoSize = True
        Me._lblFieldLabel_15.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_15, CType(15, Short))
        Me._lblFieldLabel_15.Location = New System.Drawing.Point(23, 90)
        Me._lblFieldLabel_15.Name = "_lblFieldLabel_15"
        Me._lblFieldLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_15.Size = New System.Drawing.Size(60, 14)
        Me._lblFieldLabel_15.TabIndex = 23
        Me._lblFieldLabel_15.Text = "Labor Rate"
        Me._lblFieldLabel_15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFieldLabel_16
        '
        Me._lblFieldLabel_16.AutoSize = True
        Me._lblFieldLabel_16.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_16, CType(16, Short))
        Me._lblFieldLabel_16.Location = New System.Drawing.Point(55, 114)
        Me._lblFieldLabel_16.Name = "_lblFieldLabel_16"
        Me._lblFieldLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_16.Size = New System.Drawing.Size(25, 14)
        Me._lblFieldLabel_16.TabIndex = 22
        Me._lblFieldLabel_16.Text = "Tax"
        Me._lblFieldLabel_16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFieldLabel_19
        '
        Me._lblFieldLabel_19.AutoSize = True
        Me._lblFieldLabel_19.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_19, CType(19, Short))
        Me._lblFieldLabel_19.Location = New System.Drawing.Point(37, 138)
        Me._lblFieldLabel_19.Name = "_lblFieldLabel_19"
        Me._lblFieldLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_19.Size = New System.Drawing.Size(43, 14)
        Me._lblFieldLabel_19.TabIndex = 21
        Me._lblFieldLabel_19.Text = "MarkUp"
        Me._lblFieldLabel_19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.SectionName)
        Me.Frame4.Controls.Add(Me.Text1)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_17)
        Me.Frame4.Controls.Add(Me._lblFieldLabel_18)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 16)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(313, 50)
        Me.Frame4.TabIndex = 7
        Me.Frame4.TabStop = False
        '
        'SectionName
        '
        Me.SectionName.AcceptsReturn = True
        Me.SectionName.BackColor = System.Drawing.SystemColors.Window
        Me.SectionName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SectionName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SectionName.Location = New System.Drawing.Point(80, 16)
        Me.SectionName.MaxLength = 0
        Me.SectionName.Name = "SectionName"
        Me.SectionName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SectionName.Size = New System.Drawing.Size(225, 20)
        Me.SectionName.TabIndex = 12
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
        Me.Text1.TabIndex = 8
        Me.Text1.Visible = False
        '
        '_lblFieldLabel_17
        '
        Me._lblFieldLabel_17.AutoSize = True
        Me._lblFieldLabel_17.BackColor = System.Drawing.Color.Transparent
        Me._lblFieldLabel_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_17, CType(17, Short))
        Me._lblFieldLabel_17.Location = New System.Drawing.Point(27, 8)
        Me._lblFieldLabel_17.Name = "_lblFieldLabel_17"
        Me._lblFieldLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_17.Size = New System.Drawing.Size(52, 14)
        Me._lblFieldLabel_17.TabIndex = 11
        Me._lblFieldLabel_17.Text = "Section #"
        Me._lblFieldLabel_17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFieldLabel_17.Visible = False
        '
        '_lblFieldLabel_18
        '
        Me._lblFieldLabel_18.AutoSize = True
        Me._lblFieldLabel_18.BackColor = System.Drawing.SystemColors.Control
        Me._lblFieldLabel_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFieldLabel_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFieldLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFieldLabel.SetIndex(Me._lblFieldLabel_18, CType(18, Short))
        Me._lblFieldLabel_18.Location = New System.Drawing.Point(9, 19)
        Me._lblFieldLabel_18.Name = "_lblFieldLabel_18"
        Me._lblFieldLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFieldLabel_18.Size = New System.Drawing.Size(70, 14)
        Me._lblFieldLabel_18.TabIndex = 10
        Me._lblFieldLabel_18.Text = "SectionName"
        Me._lblFieldLabel_18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Text2)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 114)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(317, 41)
        Me.Frame3.TabIndex = 4
        Me.Frame3.TabStop = False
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
        Me.Text2.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "SubSection"
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(492, 427)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(121, 49)
        Me.Command1.TabIndex = 2
        Me.Command1.Text = "Return To Estimate-Assembly"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.TreeView1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 24)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(408, 481)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TreeView1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.Location = New System.Drawing.Point(6, 16)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(393, 459)
        Me.TreeView1.TabIndex = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(206, 26)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(205, 22)
        Me.ToolStripMenuItem1.Text = "&Return To Estimate-Assembly"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEst, Me.mnuView})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainMenu1.Size = New System.Drawing.Size(790, 24)
        Me.MainMenu1.TabIndex = 4
        '
        'mnuEst
        '
        Me.mnuEst.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEstAsm})
        Me.mnuEst.Name = "mnuEst"
        Me.mnuEst.Size = New System.Drawing.Size(34, 20)
        Me.mnuEst.Text = "&est"
        Me.mnuEst.Visible = False
        '
        'mnuEstAsm
        '
        Me.mnuEstAsm.Name = "mnuEstAsm"
        Me.mnuEstAsm.Size = New System.Drawing.Size(230, 22)
        Me.mnuEstAsm.Text = "&Return To Estimate-Assembly"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSmallFnts, Me.mnuMediumFnts, Me.mnuLargeFnts})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(44, 20)
        Me.mnuView.Text = "&View"
        '
        'mnuSmallFnts
        '
        Me.mnuSmallFnts.Name = "mnuSmallFnts"
        Me.mnuSmallFnts.Size = New System.Drawing.Size(151, 22)
        Me.mnuSmallFnts.Text = "&Small Fonts"
        '
        'mnuMediumFnts
        '
        Me.mnuMediumFnts.Name = "mnuMediumFnts"
        Me.mnuMediumFnts.Size = New System.Drawing.Size(151, 22)
        Me.mnuMediumFnts.Text = "&Medium Fonts"
        '
        'mnuLargeFnts
        '
        Me.mnuLargeFnts.Name = "mnuLargeFnts"
        Me.mnuLargeFnts.Size = New System.Drawing.Size(151, 22)
        Me.mnuLargeFnts.Text = "&Large Fonts"
        '
        'TV2EstAssembly
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(790, 514)
        Me.ControlBox = False
        Me.Controls.Add(Me._Frame2_1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(111, 71)
        Me.MaximizeBox = False
        Me.Name = "TV2EstAssembly"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Materials Selection"
        Me._Frame2_1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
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
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents _Frame2_1 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents _txtMfr_1 As System.Windows.Forms.TextBox
    Friend WithEvents _txtCatalogno_1 As System.Windows.Forms.TextBox
    Friend WithEvents _txtDescription_1 As System.Windows.Forms.TextBox
    Friend WithEvents _txtUnit_1 As System.Windows.Forms.TextBox
    Friend WithEvents _txtMatcost_1 As System.Windows.Forms.TextBox
    Friend WithEvents _txtLabrate_1 As System.Windows.Forms.TextBox
    Friend WithEvents _txtTax_1 As System.Windows.Forms.TextBox
    Friend WithEvents _txtmarkup_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _lblFieldLabel_0 As System.Windows.Forms.Label
    Friend WithEvents _lblFieldLabel_1 As System.Windows.Forms.Label
    Friend WithEvents _lblFieldLabel_11 As System.Windows.Forms.Label
    Friend WithEvents _lblFieldLabel_14 As System.Windows.Forms.Label
    Friend WithEvents _lblFieldLabel_15 As System.Windows.Forms.Label
    Friend WithEvents _lblFieldLabel_16 As System.Windows.Forms.Label
    Friend WithEvents _lblFieldLabel_19 As System.Windows.Forms.Label
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents _lblFieldLabel_17 As System.Windows.Forms.Label
    Friend WithEvents _lblFieldLabel_18 As System.Windows.Forms.Label
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents lblFieldLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents txtSectionName As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuEst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEstAsm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSmallFnts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMediumFnts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLargeFnts As System.Windows.Forms.ToolStripMenuItem
End Class
