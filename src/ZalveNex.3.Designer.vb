Partial Class ZalveNex
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZalveNex))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
        Me.CommonDialog1Font = New System.Windows.Forms.FontDialog
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem52 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem53 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem54 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem55 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem56 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem57 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem58 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem59 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem60 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem61 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem76 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem77 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem78 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem79 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem89 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem90 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem91 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem92 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem93 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem94 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem95 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem96 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem97 = New System.Windows.Forms.ToolStripMenuItem
        Me._Frame2_0 = New System.Windows.Forms.GroupBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem38 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem42 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem43 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem44 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem45 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem46 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem47 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem48 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem49 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripSeparator
        Me.PDAUtilitiesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertDataSourcerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertAssemblysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertCustomerDataToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertEstimateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PocketPCPCToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PCPocketPCToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me._Label4_4 = New System.Windows.Forms.Label
        Me._Label4_3 = New System.Windows.Forms.Label
        Me._Label5_5 = New System.Windows.Forms.Label
        Me._Label5_4 = New System.Windows.Forms.Label
        Me._Label4_5 = New System.Windows.Forms.Label
        Me._Label5_3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.AboutControl = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me._AboutControl_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.CalculatorControl = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.ExistingEstimateControl = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me._ExistingEstimateControl_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.Frame2 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.HelpControl = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me._HelpControl_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.menufulldocs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuQuickStart = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWarranty = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAboutDataSources = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEst = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewEst = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuExEst_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAssemblyHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSecHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpDateHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnulabrate = New System.Windows.Forms.ToolStripMenuItem
        Me.Label4 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label5 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.MathCalculatorControl = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.NewEstimateControl = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me._NewEstimateControl_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.VDCalcControl = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuAssemblys = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuExEst = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuExInvHelpt = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetUp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCompanyInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDftDS = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPlainPaper = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLetterhead = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.LineJobNameAddressTMBillingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MultilineJobNameAddressTMBillingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSelectCountry = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUSA = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAU = New System.Windows.Forms.ToolStripMenuItem
        Me.ZAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UKToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTaxes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTaxMat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTaxMatLab = New System.Windows.Forms.ToolStripMenuItem
        Me.space_22 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuoptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEnableNet = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuspace44 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSelectInv = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSelectEst = New System.Windows.Forms.ToolStripMenuItem
        Me.space124599 = New System.Windows.Forms.ToolStripSeparator
        Me.mnusync = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGenRegNmbr = New System.Windows.Forms.ToolStripMenuItem
        Me.space402 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEstimate = New System.Windows.Forms.ToolStripMenuItem
        Me.spacer5 = New System.Windows.Forms.ToolStripSeparator
        Me._mnuAssemblys_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewAssembly = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditAssembly = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditEstCustomers = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.menJobSummary = New System.Windows.Forms.ToolStripMenuItem
        Me.mnudatasource = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDSNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDSExisting = New System.Windows.Forms.ToolStripMenuItem
        Me.space32 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuConvertData = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConvertmu = New System.Windows.Forms.ToolStripMenuItem
        Me.spacee444 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUpdateDataSource = New System.Windows.Forms.ToolStripMenuItem
        Me.PDAUtilitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertDataSourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertAssemblsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertCustomerDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.PocketPCPCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PCPocketPCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem
        Me.Label11 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Frame6.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me._Frame2_0.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.AboutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalculatorControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExistingEstimateControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Frame2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MathCalculatorControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NewEstimateControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VDCalcControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuAssemblys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuExEst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuExInvHelpt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.Text1)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(150, 125)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(137, 41)
        Me.Frame6.TabIndex = 21
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Enter Password"
        Me.Frame6.Visible = False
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
        Me.Text1.Size = New System.Drawing.Size(121, 20)
        Me.Text1.TabIndex = 22
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(113, 27)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = " Copyright ©  2008 - 2011" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " All rights reserved."
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(10, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(113, 49)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Simplified Software" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Solutions For The " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Smal" & _
            "l Office"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem52, Me.ToolStripMenuItem53, Me.ToolStripSeparator21, Me.ToolStripMenuItem54, Me.ToolStripSeparator22, Me.ToolStripMenuItem58})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStrip3.ShowImageMargin = False
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(135, 104)
        '
        'ToolStripMenuItem52
        '
        Me.ToolStripMenuItem52.Name = "ToolStripMenuItem52"
        Me.ToolStripMenuItem52.Size = New System.Drawing.Size(134, 22)
        Me.ToolStripMenuItem52.Text = "&Enter Paychecks"
        '
        'ToolStripMenuItem53
        '
        Me.ToolStripMenuItem53.Name = "ToolStripMenuItem53"
        Me.ToolStripMenuItem53.Size = New System.Drawing.Size(134, 22)
        Me.ToolStripMenuItem53.Text = "&View Payroll"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(131, 6)
        '
        'ToolStripMenuItem54
        '
        Me.ToolStripMenuItem54.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem55, Me.ToolStripMenuItem56, Me.ToolStripMenuItem57})
        Me.ToolStripMenuItem54.Name = "ToolStripMenuItem54"
        Me.ToolStripMenuItem54.Size = New System.Drawing.Size(134, 22)
        Me.ToolStripMenuItem54.Text = "&Reports"
        '
        'ToolStripMenuItem55
        '
        Me.ToolStripMenuItem55.Name = "ToolStripMenuItem55"
        Me.ToolStripMenuItem55.Size = New System.Drawing.Size(227, 22)
        Me.ToolStripMenuItem55.Text = "&MonthlyTaxReport"
        '
        'ToolStripMenuItem56
        '
        Me.ToolStripMenuItem56.Name = "ToolStripMenuItem56"
        Me.ToolStripMenuItem56.Size = New System.Drawing.Size(227, 22)
        Me.ToolStripMenuItem56.Text = "&Quarterly Tax Report"
        '
        'ToolStripMenuItem57
        '
        Me.ToolStripMenuItem57.Name = "ToolStripMenuItem57"
        Me.ToolStripMenuItem57.Size = New System.Drawing.Size(227, 22)
        Me.ToolStripMenuItem57.Text = "&YTD Employee Pay Summary"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(131, 6)
        '
        'ToolStripMenuItem58
        '
        Me.ToolStripMenuItem58.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem59, Me.ToolStripMenuItem60, Me.ToolStripMenuItem61})
        Me.ToolStripMenuItem58.Name = "ToolStripMenuItem58"
        Me.ToolStripMenuItem58.Size = New System.Drawing.Size(134, 22)
        Me.ToolStripMenuItem58.Text = "&Utilities"
        '
        'ToolStripMenuItem59
        '
        Me.ToolStripMenuItem59.Name = "ToolStripMenuItem59"
        Me.ToolStripMenuItem59.Size = New System.Drawing.Size(186, 22)
        Me.ToolStripMenuItem59.Text = "&Update Tax Rates"
        '
        'ToolStripMenuItem60
        '
        Me.ToolStripMenuItem60.Name = "ToolStripMenuItem60"
        Me.ToolStripMenuItem60.Size = New System.Drawing.Size(186, 22)
        Me.ToolStripMenuItem60.Text = "&Archive Records"
        '
        'ToolStripMenuItem61
        '
        Me.ToolStripMenuItem61.Name = "ToolStripMenuItem61"
        Me.ToolStripMenuItem61.Size = New System.Drawing.Size(186, 22)
        Me.ToolStripMenuItem61.Text = "&View Payroll Archives"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem76, Me.ToolStripMenuItem77, Me.ToolStripSeparator28, Me.ToolStripMenuItem89})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.ShowImageMargin = False
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(141, 76)
        '
        'ToolStripMenuItem76
        '
        Me.ToolStripMenuItem76.Name = "ToolStripMenuItem76"
        Me.ToolStripMenuItem76.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem76.Text = "&New Invoice"
        '
        'ToolStripMenuItem77
        '
        Me.ToolStripMenuItem77.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem78, Me.ToolStripMenuItem79, Me.ToolStripMenuItem32})
        Me.ToolStripMenuItem77.Name = "ToolStripMenuItem77"
        Me.ToolStripMenuItem77.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem77.Text = "&View/Edit Invoice"
        '
        'ToolStripMenuItem78
        '
        Me.ToolStripMenuItem78.Name = "ToolStripMenuItem78"
        Me.ToolStripMenuItem78.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem78.Text = "&Most Recent"
        '
        'ToolStripMenuItem79
        '
        Me.ToolStripMenuItem79.Name = "ToolStripMenuItem79"
        Me.ToolStripMenuItem79.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem79.Text = "By &Customer"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem32.Text = "By &Invoice Number"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(137, 6)
        '
        'ToolStripMenuItem89
        '
        Me.ToolStripMenuItem89.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem90, Me.ToolStripMenuItem91, Me.ToolStripSeparator33, Me.ToolStripMenuItem92, Me.ToolStripSeparator34, Me.ToolStripMenuItem93, Me.ToolStripSeparator35, Me.ToolStripMenuItem94, Me.ToolStripSeparator36, Me.ToolStripMenuItem95})
        Me.ToolStripMenuItem89.Name = "ToolStripMenuItem89"
        Me.ToolStripMenuItem89.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem89.Text = "&Reports"
        '
        'ToolStripMenuItem90
        '
        Me.ToolStripMenuItem90.Enabled = False
        Me.ToolStripMenuItem90.Name = "ToolStripMenuItem90"
        Me.ToolStripMenuItem90.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripMenuItem90.Text = "&View Invoices"
        Me.ToolStripMenuItem90.Visible = False
        '
        'ToolStripMenuItem91
        '
        Me.ToolStripMenuItem91.Name = "ToolStripMenuItem91"
        Me.ToolStripMenuItem91.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripMenuItem91.Text = "&Print Invoices"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(191, 6)
        '
        'ToolStripMenuItem92
        '
        Me.ToolStripMenuItem92.Name = "ToolStripMenuItem92"
        Me.ToolStripMenuItem92.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripMenuItem92.Text = "&Accounts Receivable"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(191, 6)
        '
        'ToolStripMenuItem93
        '
        Me.ToolStripMenuItem93.Name = "ToolStripMenuItem93"
        Me.ToolStripMenuItem93.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripMenuItem93.Text = "&Customer History"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(191, 6)
        '
        'ToolStripMenuItem94
        '
        Me.ToolStripMenuItem94.Name = "ToolStripMenuItem94"
        Me.ToolStripMenuItem94.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripMenuItem94.Text = "Print &OverDue Invoices"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(191, 6)
        '
        'ToolStripMenuItem95
        '
        Me.ToolStripMenuItem95.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem96, Me.ToolStripMenuItem97})
        Me.ToolStripMenuItem95.Name = "ToolStripMenuItem95"
        Me.ToolStripMenuItem95.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripMenuItem95.Text = "Options"
        '
        'ToolStripMenuItem96
        '
        Me.ToolStripMenuItem96.Checked = True
        Me.ToolStripMenuItem96.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem96.Name = "ToolStripMenuItem96"
        Me.ToolStripMenuItem96.Size = New System.Drawing.Size(299, 22)
        Me.ToolStripMenuItem96.Text = "1-Line Job Name/Address (T&&M Billing)"
        '
        'ToolStripMenuItem97
        '
        Me.ToolStripMenuItem97.Name = "ToolStripMenuItem97"
        Me.ToolStripMenuItem97.Size = New System.Drawing.Size(299, 22)
        Me.ToolStripMenuItem97.Text = "Multiline Job Name/Address (T&&M Billing)"
        '
        '_Frame2_0
        '
        Me._Frame2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame2_0.ContextMenuStrip = Me.ContextMenuStrip1
        Me._Frame2_0.Controls.Add(Me.Label1)
        Me._Frame2_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._Frame2_0.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.SetIndex(Me._Frame2_0, CType(0, Short))
        Me._Frame2_0.Location = New System.Drawing.Point(171, 50)
        Me._Frame2_0.Name = "_Frame2_0"
        Me._Frame2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame2_0.Size = New System.Drawing.Size(188, 93)
        Me._Frame2_0.TabIndex = 7
        Me._Frame2_0.TabStop = False
        Me._Frame2_0.Text = "Estimating"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem38, Me.ToolStripMenuItem39, Me.ToolStripMenuItem40, Me.ToolStripSeparator16, Me.ToolStripMenuItem43, Me.ToolStripSeparator17, Me.ToolStripMenuItem44, Me.ToolStripMenuItem29, Me.PDAUtilitiesToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(157, 154)
        '
        'ToolStripMenuItem38
        '
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        Me.ToolStripMenuItem38.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItem38.Text = "&New Estimate"
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        Me.ToolStripMenuItem39.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItem39.Text = "&Existing Estimate"
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem41, Me.ToolStripMenuItem42})
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.ToolStripMenuItem40.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItem40.Text = "&Assemblys"
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        Me.ToolStripMenuItem41.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem41.Text = "&New Assembly"
        '
        'ToolStripMenuItem42
        '
        Me.ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        Me.ToolStripMenuItem42.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem42.Text = "&Edit Assembly"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(153, 6)
        '
        'ToolStripMenuItem43
        '
        Me.ToolStripMenuItem43.Name = "ToolStripMenuItem43"
        Me.ToolStripMenuItem43.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItem43.Text = "&Job Status Summary"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(153, 6)
        '
        'ToolStripMenuItem44
        '
        Me.ToolStripMenuItem44.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem31, Me.ToolStripSeparator13, Me.ToolStripMenuItem45, Me.ToolStripMenuItem46, Me.ToolStripSeparator18, Me.ToolStripMenuItem47, Me.ToolStripMenuItem48, Me.ToolStripSeparator19, Me.ToolStripMenuItem49})
        Me.ToolStripMenuItem44.Name = "ToolStripMenuItem44"
        Me.ToolStripMenuItem44.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItem44.Text = "&DataSource"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(208, 22)
        Me.ToolStripMenuItem31.Text = "&Select Default Datasource"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(205, 6)
        '
        'ToolStripMenuItem45
        '
        Me.ToolStripMenuItem45.Name = "ToolStripMenuItem45"
        Me.ToolStripMenuItem45.Size = New System.Drawing.Size(208, 22)
        Me.ToolStripMenuItem45.Text = "&Create New DataSource"
        '
        'ToolStripMenuItem46
        '
        Me.ToolStripMenuItem46.Name = "ToolStripMenuItem46"
        Me.ToolStripMenuItem46.Size = New System.Drawing.Size(208, 22)
        Me.ToolStripMenuItem46.Text = "&Edit Existing DataSource"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(205, 6)
        '
        'ToolStripMenuItem47
        '
        Me.ToolStripMenuItem47.Name = "ToolStripMenuItem47"
        Me.ToolStripMenuItem47.Size = New System.Drawing.Size(208, 22)
        Me.ToolStripMenuItem47.Text = "Convert &DataSource"
        '
        'ToolStripMenuItem48
        '
        Me.ToolStripMenuItem48.Enabled = False
        Me.ToolStripMenuItem48.Name = "ToolStripMenuItem48"
        Me.ToolStripMenuItem48.Size = New System.Drawing.Size(208, 22)
        Me.ToolStripMenuItem48.Text = "Convert &Mark-Up"
        Me.ToolStripMenuItem48.Visible = False
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(205, 6)
        '
        'ToolStripMenuItem49
        '
        Me.ToolStripMenuItem49.Name = "ToolStripMenuItem49"
        Me.ToolStripMenuItem49.Size = New System.Drawing.Size(208, 22)
        Me.ToolStripMenuItem49.Text = "&Update DataSource"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(153, 6)
        '
        'PDAUtilitiesToolStripMenuItem1
        '
        Me.PDAUtilitiesToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConvertDataSourcerToolStripMenuItem, Me.ConvertAssemblysToolStripMenuItem, Me.ConvertCustomerDataToolStripMenuItem1, Me.ConvertEstimateToolStripMenuItem1})
        Me.PDAUtilitiesToolStripMenuItem1.Name = "PDAUtilitiesToolStripMenuItem1"
        Me.PDAUtilitiesToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.PDAUtilitiesToolStripMenuItem1.Text = "&PDA-Utilities"
        '
        'ConvertDataSourcerToolStripMenuItem
        '
        Me.ConvertDataSourcerToolStripMenuItem.Name = "ConvertDataSourcerToolStripMenuItem"
        Me.ConvertDataSourcerToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ConvertDataSourcerToolStripMenuItem.Text = "Convert &DataSource"
        '
        'ConvertAssemblysToolStripMenuItem
        '
        Me.ConvertAssemblysToolStripMenuItem.Name = "ConvertAssemblysToolStripMenuItem"
        Me.ConvertAssemblysToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ConvertAssemblysToolStripMenuItem.Text = "Convert &Assemblys"
        '
        'ConvertCustomerDataToolStripMenuItem1
        '
        Me.ConvertCustomerDataToolStripMenuItem1.Name = "ConvertCustomerDataToolStripMenuItem1"
        Me.ConvertCustomerDataToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.ConvertCustomerDataToolStripMenuItem1.Text = "Convert &Customer Data"
        '
        'ConvertEstimateToolStripMenuItem1
        '
        Me.ConvertEstimateToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PocketPCPCToolStripMenuItem1, Me.PCPocketPCToolStripMenuItem1})
        Me.ConvertEstimateToolStripMenuItem1.Name = "ConvertEstimateToolStripMenuItem1"
        Me.ConvertEstimateToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.ConvertEstimateToolStripMenuItem1.Text = "Convert &Estimate"
        '
        'PocketPCPCToolStripMenuItem1
        '
        Me.PocketPCPCToolStripMenuItem1.Name = "PocketPCPCToolStripMenuItem1"
        Me.PocketPCPCToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.PocketPCPCToolStripMenuItem1.Text = "PocketPC  -->>  PC"
        '
        'PCPocketPCToolStripMenuItem1
        '
        Me.PCPocketPCToolStripMenuItem1.Name = "PCPocketPCToolStripMenuItem1"
        Me.PCPocketPCToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.PCPocketPCToolStripMenuItem1.Text = "P&C  -->>  PocketPC"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(165, 71)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "* Quick && Accurate Estimating" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "*  Materials Summary Report " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "*  Assembly && Section Reports" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "*  Print " & _
            "Proposals"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._Label4_4)
        Me.Frame1.Controls.Add(Me._Label4_3)
        Me.Frame1.Controls.Add(Me._Label5_5)
        Me.Frame1.Controls.Add(Me._Label5_4)
        Me.Frame1.Controls.Add(Me._Label4_5)
        Me.Frame1.Controls.Add(Me._Label5_3)
        Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Frame1.Location = New System.Drawing.Point(8, 37)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(138, 129)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        '_Label4_4
        '
        Me._Label4_4.BackColor = System.Drawing.Color.Yellow
        Me._Label4_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me._Label4_4.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_4.ForeColor = System.Drawing.Color.Black
        Me.Label4.SetIndex(Me._Label4_4, CType(4, Short))
        Me._Label4_4.Location = New System.Drawing.Point(40, 49)
        Me._Label4_4.Name = "_Label4_4"
        Me._Label4_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_4.Size = New System.Drawing.Size(26, 33)
        Me._Label4_4.TabIndex = 5
        Me._Label4_4.Text = "O"
        Me._Label4_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_Label4_3
        '
        Me._Label4_3.BackColor = System.Drawing.Color.LawnGreen
        Me._Label4_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_3.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.SetIndex(Me._Label4_3, CType(3, Short))
        Me._Label4_3.Location = New System.Drawing.Point(66, 82)
        Me._Label4_3.Name = "_Label4_3"
        Me._Label4_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_3.Size = New System.Drawing.Size(26, 33)
        Me._Label4_3.TabIndex = 4
        Me._Label4_3.Text = "S"
        Me._Label4_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_Label5_5
        '
        Me._Label5_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label5_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label5_5.ForeColor = System.Drawing.Color.Black
        Me.Label5.SetIndex(Me._Label5_5, CType(5, Short))
        Me._Label5_5.Location = New System.Drawing.Point(40, 32)
        Me._Label5_5.Name = "_Label5_5"
        Me._Label5_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label5_5.Size = New System.Drawing.Size(49, 17)
        Me._Label5_5.TabIndex = 3
        Me._Label5_5.Text = "implified"
        '
        '_Label5_4
        '
        Me._Label5_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label5_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me._Label5_4.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._Label5_4.ForeColor = System.Drawing.Color.Black
        Me.Label5.SetIndex(Me._Label5_4, CType(4, Short))
        Me._Label5_4.Location = New System.Drawing.Point(64, 65)
        Me._Label5_4.Name = "_Label5_4"
        Me._Label5_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label5_4.Size = New System.Drawing.Size(34, 17)
        Me._Label5_4.TabIndex = 2
        Me._Label5_4.Text = "ffice"
        '
        '_Label4_5
        '
        Me._Label4_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Label4_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_5.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label4_5.ForeColor = System.Drawing.Color.Black
        Me.Label4.SetIndex(Me._Label4_5, CType(5, Short))
        Me._Label4_5.Location = New System.Drawing.Point(14, 16)
        Me._Label4_5.Name = "_Label4_5"
        Me._Label4_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_5.Size = New System.Drawing.Size(26, 33)
        Me._Label4_5.TabIndex = 6
        Me._Label4_5.Text = "S"
        Me._Label4_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_Label5_3
        '
        Me._Label5_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label5_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label5_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.SetIndex(Me._Label5_3, CType(3, Short))
        Me._Label5_3.Location = New System.Drawing.Point(90, 98)
        Me._Label5_3.Name = "_Label5_3"
        Me._Label5_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label5_3.Size = New System.Drawing.Size(46, 17)
        Me._Label5_3.TabIndex = 1
        Me._Label5_3.Text = "oftware"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(223, 221)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(73, 57)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Fully Functional Limited Use    Shareware     Version"
        Me.Label6.Visible = False
        '
        'AboutControl
        '
        '
        '_AboutControl_2
        '
        Me.AboutControl.SetIndex(Me._AboutControl_2, CType(2, Short))
        Me._AboutControl_2.Name = "_AboutControl_2"
        Me._AboutControl_2.Size = New System.Drawing.Size(247, 22)
        Me._AboutControl_2.Text = "&About ZalveNex"
        '
        'ExistingEstimateControl
        '
        '
        '_ExistingEstimateControl_3
        '
        Me.ExistingEstimateControl.SetIndex(Me._ExistingEstimateControl_3, CType(3, Short))
        Me._ExistingEstimateControl_3.Name = "_ExistingEstimateControl_3"
        Me._ExistingEstimateControl_3.Size = New System.Drawing.Size(250, 22)
        Me._ExistingEstimateControl_3.Text = "&Existing Estimate"
        '
        'HelpControl
        '
        '
        '_HelpControl_1
        '
        Me._HelpControl_1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menufulldocs, Me.mnuQuickStart, Me.mnuWarranty, Me.mnuAboutDataSources, Me.mnuEst, Me._AboutControl_2})
        Me.HelpControl.SetIndex(Me._HelpControl_1, CType(1, Short))
        Me._HelpControl_1.Name = "_HelpControl_1"
        Me._HelpControl_1.Size = New System.Drawing.Size(44, 20)
        Me._HelpControl_1.Text = "&Help"
        '
        'menufulldocs
        '
        Me.menufulldocs.Enabled = False
        Me.menufulldocs.Name = "menufulldocs"
        Me.menufulldocs.Size = New System.Drawing.Size(247, 22)
        Me.menufulldocs.Text = "&Full Documentation"
        Me.menufulldocs.Visible = False
        '
        'mnuQuickStart
        '
        Me.mnuQuickStart.Name = "mnuQuickStart"
        Me.mnuQuickStart.Size = New System.Drawing.Size(247, 22)
        Me.mnuQuickStart.Text = "&Quick Start"
        '
        'mnuWarranty
        '
        Me.mnuWarranty.Name = "mnuWarranty"
        Me.mnuWarranty.Size = New System.Drawing.Size(247, 22)
        Me.mnuWarranty.Text = "&Warranty Disclaimer"
        '
        'mnuAboutDataSources
        '
        Me.mnuAboutDataSources.Name = "mnuAboutDataSources"
        Me.mnuAboutDataSources.Size = New System.Drawing.Size(247, 22)
        Me.mnuAboutDataSources.Text = "&About DataSources"
        '
        'mnuEst
        '
        Me.mnuEst.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewEst, Me._mnuExEst_2, Me.mnuAssemblyHelp, Me.mnuSecHelp, Me.mnuUpDateHelp, Me.mnulabrate})
        Me.mnuEst.Name = "mnuEst"
        Me.mnuEst.Size = New System.Drawing.Size(247, 22)
        Me.mnuEst.Text = "&Estimating"
        '
        'mnuNewEst
        '
        Me.mnuNewEst.Name = "mnuNewEst"
        Me.mnuNewEst.Size = New System.Drawing.Size(243, 22)
        Me.mnuNewEst.Text = "&Entering New Estimates"
        '
        '_mnuExEst_2
        '
        Me.mnuExEst.SetIndex(Me._mnuExEst_2, CType(2, Short))
        Me._mnuExEst_2.Name = "_mnuExEst_2"
        Me._mnuExEst_2.Size = New System.Drawing.Size(243, 22)
        Me._mnuExEst_2.Text = "&Working With Existing Estimates"
        '
        'mnuAssemblyHelp
        '
        Me.mnuAssemblyHelp.Name = "mnuAssemblyHelp"
        Me.mnuAssemblyHelp.Size = New System.Drawing.Size(243, 22)
        Me.mnuAssemblyHelp.Text = "&Assemblys"
        '
        'mnuSecHelp
        '
        Me.mnuSecHelp.Name = "mnuSecHelp"
        Me.mnuSecHelp.Size = New System.Drawing.Size(243, 22)
        Me.mnuSecHelp.Text = "&Sections"
        '
        'mnuUpDateHelp
        '
        Me.mnuUpDateHelp.Name = "mnuUpDateHelp"
        Me.mnuUpDateHelp.Size = New System.Drawing.Size(243, 22)
        Me.mnuUpDateHelp.Text = "&Update Pricing"
        '
        'mnulabrate
        '
        Me.mnulabrate.Name = "mnulabrate"
        Me.mnulabrate.Size = New System.Drawing.Size(243, 22)
        Me.mnulabrate.Text = "&Labor Rate"
        '
        'Label4
        '
        '
        'Label5
        '
        '
        'MathCalculatorControl
        '
        '
        'NewEstimateControl
        '
        '
        '_NewEstimateControl_2
        '
        Me.NewEstimateControl.SetIndex(Me._NewEstimateControl_2, CType(2, Short))
        Me._NewEstimateControl_2.Name = "_NewEstimateControl_2"
        Me._NewEstimateControl_2.Size = New System.Drawing.Size(250, 22)
        Me._NewEstimateControl_2.Text = "&New Estimate"
        '
        'VDCalcControl
        '
        '
        'mnuAssemblys
        '
        '
        'mnuExEst
        '
        '
        'mnuExInvHelpt
        '
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.MenuBar
        Me.MainMenu1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEstimate, Me.mnudatasource, Me.PDAUtilitiesToolStripMenuItem, Me._HelpControl_1})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainMenu1.Size = New System.Drawing.Size(407, 24)
        Me.MainMenu1.TabIndex = 23
        Me.MainMenu1.Text = "S"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSetUp, Me.mnuoptions, Me.mnuGenRegNmbr, Me.space402, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuSetUp
        '
        Me.mnuSetUp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCompanyInfo, Me.mnuDftDS, Me.mnuPrintOptions, Me.mnuSelectCountry, Me.mnuTaxes, Me.space_22})
        Me.mnuSetUp.Name = "mnuSetUp"
        Me.mnuSetUp.Size = New System.Drawing.Size(163, 22)
        Me.mnuSetUp.Text = "&Set Up"
        '
        'mnuCompanyInfo
        '
        Me.mnuCompanyInfo.Name = "mnuCompanyInfo"
        Me.mnuCompanyInfo.Size = New System.Drawing.Size(208, 22)
        Me.mnuCompanyInfo.Text = "&Company Info"
        '
        'mnuDftDS
        '
        Me.mnuDftDS.Name = "mnuDftDS"
        Me.mnuDftDS.Size = New System.Drawing.Size(208, 22)
        Me.mnuDftDS.Text = "&Select Default Datasource"
        '
        'mnuPrintOptions
        '
        Me.mnuPrintOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPlainPaper, Me.mnuLetterhead, Me.ToolStripSeparator11, Me.LineJobNameAddressTMBillingToolStripMenuItem, Me.MultilineJobNameAddressTMBillingToolStripMenuItem})
        Me.mnuPrintOptions.Name = "mnuPrintOptions"
        Me.mnuPrintOptions.Size = New System.Drawing.Size(208, 22)
        Me.mnuPrintOptions.Text = "&Print Options"
        '
        'mnuPlainPaper
        '
        Me.mnuPlainPaper.Checked = True
        Me.mnuPlainPaper.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuPlainPaper.Name = "mnuPlainPaper"
        Me.mnuPlainPaper.Size = New System.Drawing.Size(299, 22)
        Me.mnuPlainPaper.Text = "&Plain Paper"
        '
        'mnuLetterhead
        '
        Me.mnuLetterhead.Name = "mnuLetterhead"
        Me.mnuLetterhead.Size = New System.Drawing.Size(299, 22)
        Me.mnuLetterhead.Text = "&Letterhead"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(296, 6)
        '
        'LineJobNameAddressTMBillingToolStripMenuItem
        '
        Me.LineJobNameAddressTMBillingToolStripMenuItem.Name = "LineJobNameAddressTMBillingToolStripMenuItem"
        Me.LineJobNameAddressTMBillingToolStripMenuItem.Size = New System.Drawing.Size(299, 22)
        Me.LineJobNameAddressTMBillingToolStripMenuItem.Text = "1-Line Job Name/Address (T&&M Billing)"
        Me.LineJobNameAddressTMBillingToolStripMenuItem.Visible = False
        '
        'MultilineJobNameAddressTMBillingToolStripMenuItem
        '
        Me.MultilineJobNameAddressTMBillingToolStripMenuItem.Checked = True
        Me.MultilineJobNameAddressTMBillingToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MultilineJobNameAddressTMBillingToolStripMenuItem.Name = "MultilineJobNameAddressTMBillingToolStripMenuItem"
        Me.MultilineJobNameAddressTMBillingToolStripMenuItem.Size = New System.Drawing.Size(299, 22)
        Me.MultilineJobNameAddressTMBillingToolStripMenuItem.Text = "Multiline Job Name/Address (T&&M Billing)"
        Me.MultilineJobNameAddressTMBillingToolStripMenuItem.Visible = False
        '
        'mnuSelectCountry
        '
        Me.mnuSelectCountry.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUSA, Me.mnuAU, Me.ZAToolStripMenuItem, Me.UKToolStripMenuItem, Me.CAToolStripMenuItem, Me.IEToolStripMenuItem})
        Me.mnuSelectCountry.Name = "mnuSelectCountry"
        Me.mnuSelectCountry.Size = New System.Drawing.Size(208, 22)
        Me.mnuSelectCountry.Text = "S&elect Country"
        '
        'mnuUSA
        '
        Me.mnuUSA.Name = "mnuUSA"
        Me.mnuUSA.Size = New System.Drawing.Size(96, 22)
        Me.mnuUSA.Text = "&USA"
        '
        'mnuAU
        '
        Me.mnuAU.Name = "mnuAU"
        Me.mnuAU.Size = New System.Drawing.Size(96, 22)
        Me.mnuAU.Text = "&AU"
        '
        'ZAToolStripMenuItem
        '
        Me.ZAToolStripMenuItem.Name = "ZAToolStripMenuItem"
        Me.ZAToolStripMenuItem.Size = New System.Drawing.Size(96, 22)
        Me.ZAToolStripMenuItem.Text = "&ZA"
        '
        'UKToolStripMenuItem
        '
        Me.UKToolStripMenuItem.Name = "UKToolStripMenuItem"
        Me.UKToolStripMenuItem.Size = New System.Drawing.Size(96, 22)
        Me.UKToolStripMenuItem.Text = "U&K"
        '
        'CAToolStripMenuItem
        '
        Me.CAToolStripMenuItem.Name = "CAToolStripMenuItem"
        Me.CAToolStripMenuItem.Size = New System.Drawing.Size(96, 22)
        Me.CAToolStripMenuItem.Text = "&CA"
        '
        'IEToolStripMenuItem
        '
        Me.IEToolStripMenuItem.Name = "IEToolStripMenuItem"
        Me.IEToolStripMenuItem.Size = New System.Drawing.Size(96, 22)
        Me.IEToolStripMenuItem.Text = "&IE"
        '
        'mnuTaxes
        '
        Me.mnuTaxes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTaxMat, Me.mnuTaxMatLab})
        Me.mnuTaxes.Name = "mnuTaxes"
        Me.mnuTaxes.Size = New System.Drawing.Size(208, 22)
        Me.mnuTaxes.Text = "&Taxes"
        '
        'mnuTaxMat
        '
        Me.mnuTaxMat.Name = "mnuTaxMat"
        Me.mnuTaxMat.Size = New System.Drawing.Size(189, 22)
        Me.mnuTaxMat.Text = "Tax &Materials Only"
        '
        'mnuTaxMatLab
        '
        Me.mnuTaxMatLab.Name = "mnuTaxMatLab"
        Me.mnuTaxMatLab.Size = New System.Drawing.Size(189, 22)
        Me.mnuTaxMatLab.Text = "Tax Materials && &Labor"
        '
        'space_22
        '
        Me.space_22.Name = "space_22"
        Me.space_22.Size = New System.Drawing.Size(205, 6)
        Me.space_22.Visible = False
        '
        'mnuoptions
        '
        Me.mnuoptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEnableNet, Me.mnuspace44, Me.mnuSelectInv, Me.mnuSelectEst, Me.space124599, Me.mnusync})
        Me.mnuoptions.Enabled = False
        Me.mnuoptions.Name = "mnuoptions"
        Me.mnuoptions.Size = New System.Drawing.Size(163, 22)
        Me.mnuoptions.Text = "&Options"
        Me.mnuoptions.Visible = False
        '
        'mnuEnableNet
        '
        Me.mnuEnableNet.Enabled = False
        Me.mnuEnableNet.Name = "mnuEnableNet"
        Me.mnuEnableNet.Size = New System.Drawing.Size(249, 22)
        Me.mnuEnableNet.Text = "Enable Networking "
        Me.mnuEnableNet.Visible = False
        '
        'mnuspace44
        '
        Me.mnuspace44.Name = "mnuspace44"
        Me.mnuspace44.Size = New System.Drawing.Size(246, 6)
        Me.mnuspace44.Visible = False
        '
        'mnuSelectInv
        '
        Me.mnuSelectInv.Enabled = False
        Me.mnuSelectInv.Name = "mnuSelectInv"
        Me.mnuSelectInv.Size = New System.Drawing.Size(249, 22)
        Me.mnuSelectInv.Text = "Select Location For &Invoice Data"
        Me.mnuSelectInv.Visible = False
        '
        'mnuSelectEst
        '
        Me.mnuSelectEst.Enabled = False
        Me.mnuSelectEst.Name = "mnuSelectEst"
        Me.mnuSelectEst.Size = New System.Drawing.Size(249, 22)
        Me.mnuSelectEst.Text = "Select Location For &Estimate Data"
        Me.mnuSelectEst.Visible = False
        '
        'space124599
        '
        Me.space124599.Name = "space124599"
        Me.space124599.Size = New System.Drawing.Size(246, 6)
        Me.space124599.Visible = False
        '
        'mnusync
        '
        Me.mnusync.Enabled = False
        Me.mnusync.Name = "mnusync"
        Me.mnusync.Size = New System.Drawing.Size(249, 22)
        Me.mnusync.Text = "Syncronize Databases"
        Me.mnusync.Visible = False
        '
        'mnuGenRegNmbr
        '
        Me.mnuGenRegNmbr.Enabled = False
        Me.mnuGenRegNmbr.Name = "mnuGenRegNmbr"
        Me.mnuGenRegNmbr.Size = New System.Drawing.Size(163, 22)
        Me.mnuGenRegNmbr.Text = "Gen_Registration"
        Me.mnuGenRegNmbr.Visible = False
        '
        'space402
        '
        Me.space402.Name = "space402"
        Me.space402.Size = New System.Drawing.Size(160, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(163, 22)
        Me.mnuFileExit.Text = "&Exit"
        '
        'mnuEstimate
        '
        Me.mnuEstimate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._NewEstimateControl_2, Me._ExistingEstimateControl_3, Me.spacer5, Me._mnuAssemblys_4, Me.ToolStripSeparator14, Me.mnuEditEstCustomers, Me.ToolStripSeparator15, Me.menJobSummary})
        Me.mnuEstimate.Name = "mnuEstimate"
        Me.mnuEstimate.Size = New System.Drawing.Size(75, 20)
        Me.mnuEstimate.Text = "&Estimating"
        '
        'spacer5
        '
        Me.spacer5.Name = "spacer5"
        Me.spacer5.Size = New System.Drawing.Size(247, 6)
        '
        '_mnuAssemblys_4
        '
        Me._mnuAssemblys_4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewAssembly, Me.mnuEditAssembly})
        Me._mnuAssemblys_4.Name = "_mnuAssemblys_4"
        Me._mnuAssemblys_4.Size = New System.Drawing.Size(250, 22)
        Me._mnuAssemblys_4.Text = "&Assemblys"
        '
        'mnuNewAssembly
        '
        Me.mnuNewAssembly.Name = "mnuNewAssembly"
        Me.mnuNewAssembly.Size = New System.Drawing.Size(152, 22)
        Me.mnuNewAssembly.Text = "&New Assembly"
        '
        'mnuEditAssembly
        '
        Me.mnuEditAssembly.Name = "mnuEditAssembly"
        Me.mnuEditAssembly.Size = New System.Drawing.Size(152, 22)
        Me.mnuEditAssembly.Text = "&Edit Assembly"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(247, 6)
        '
        'mnuEditEstCustomers
        '
        Me.mnuEditEstCustomers.Name = "mnuEditEstCustomers"
        Me.mnuEditEstCustomers.Size = New System.Drawing.Size(250, 22)
        Me.mnuEditEstCustomers.Text = "&Edit Estimate Customer-DataBase"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(247, 6)
        '
        'menJobSummary
        '
        Me.menJobSummary.Name = "menJobSummary"
        Me.menJobSummary.Size = New System.Drawing.Size(250, 22)
        Me.menJobSummary.Text = "&Job Status Summary"
        '
        'mnudatasource
        '
        Me.mnudatasource.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem30, Me.ToolStripSeparator12, Me.mnuDSNew, Me.mnuDSExisting, Me.space32, Me.mnuConvertData, Me.mnuConvertmu, Me.spacee444, Me.mnuUpdateDataSource})
        Me.mnudatasource.Name = "mnudatasource"
        Me.mnudatasource.Size = New System.Drawing.Size(84, 20)
        Me.mnudatasource.Text = "&DataSources"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(208, 22)
        Me.ToolStripMenuItem30.Text = "&Select Default Datasource"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(205, 6)
        '
        'mnuDSNew
        '
        Me.mnuDSNew.Name = "mnuDSNew"
        Me.mnuDSNew.Size = New System.Drawing.Size(208, 22)
        Me.mnuDSNew.Text = "&Create New DataSource"
        '
        'mnuDSExisting
        '
        Me.mnuDSExisting.Name = "mnuDSExisting"
        Me.mnuDSExisting.Size = New System.Drawing.Size(208, 22)
        Me.mnuDSExisting.Text = "&Edit Existing DataSource"
        '
        'space32
        '
        Me.space32.Name = "space32"
        Me.space32.Size = New System.Drawing.Size(205, 6)
        '
        'mnuConvertData
        '
        Me.mnuConvertData.Name = "mnuConvertData"
        Me.mnuConvertData.Size = New System.Drawing.Size(208, 22)
        Me.mnuConvertData.Text = "Convert &DataSource"
        '
        'mnuConvertmu
        '
        Me.mnuConvertmu.Enabled = False
        Me.mnuConvertmu.Name = "mnuConvertmu"
        Me.mnuConvertmu.Size = New System.Drawing.Size(208, 22)
        Me.mnuConvertmu.Text = "Convert &Mark-Up"
        Me.mnuConvertmu.Visible = False
        '
        'spacee444
        '
        Me.spacee444.Name = "spacee444"
        Me.spacee444.Size = New System.Drawing.Size(205, 6)
        '
        'mnuUpdateDataSource
        '
        Me.mnuUpdateDataSource.Name = "mnuUpdateDataSource"
        Me.mnuUpdateDataSource.Size = New System.Drawing.Size(208, 22)
        Me.mnuUpdateDataSource.Text = "&Update DataSource"
        '
        'PDAUtilitiesToolStripMenuItem
        '
        Me.PDAUtilitiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConvertDataSourceToolStripMenuItem, Me.ConvertAssemblsToolStripMenuItem, Me.ConvertCustomerDataToolStripMenuItem, Me.ToolStripSeparator20, Me.PocketPCPCToolStripMenuItem, Me.PCPocketPCToolStripMenuItem})
        Me.PDAUtilitiesToolStripMenuItem.Name = "PDAUtilitiesToolStripMenuItem"
        Me.PDAUtilitiesToolStripMenuItem.Size = New System.Drawing.Size(93, 20)
        Me.PDAUtilitiesToolStripMenuItem.Text = "Import/Export"
        '
        'ConvertDataSourceToolStripMenuItem
        '
        Me.ConvertDataSourceToolStripMenuItem.Name = "ConvertDataSourceToolStripMenuItem"
        Me.ConvertDataSourceToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ConvertDataSourceToolStripMenuItem.Text = "Export &DataSource"
        '
        'ConvertAssemblsToolStripMenuItem
        '
        Me.ConvertAssemblsToolStripMenuItem.Name = "ConvertAssemblsToolStripMenuItem"
        Me.ConvertAssemblsToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ConvertAssemblsToolStripMenuItem.Text = "Export &Assemblys"
        '
        'ConvertCustomerDataToolStripMenuItem
        '
        Me.ConvertCustomerDataToolStripMenuItem.Name = "ConvertCustomerDataToolStripMenuItem"
        Me.ConvertCustomerDataToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ConvertCustomerDataToolStripMenuItem.Text = "Export &Customer Data"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(186, 6)
        '
        'PocketPCPCToolStripMenuItem
        '
        Me.PocketPCPCToolStripMenuItem.Name = "PocketPCPCToolStripMenuItem"
        Me.PocketPCPCToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PocketPCPCToolStripMenuItem.Text = "&Import Estimate"
        '
        'PCPocketPCToolStripMenuItem
        '
        Me.PCPocketPCToolStripMenuItem.Name = "PCPocketPCToolStripMenuItem"
        Me.PCPocketPCToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PCPocketPCToolStripMenuItem.Text = "Export Estimate"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem2.Text = "&New Estimate"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem3.Text = "&Existing Estimate"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(180, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem6})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem4.Text = "&Assemblys"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem5.Text = "&New Assembly"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem6.Text = "&Edit Assembly"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(180, 6)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem7.Text = "&Job Status Summary"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(180, 6)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripSeparator4, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripSeparator5, Me.ToolStripMenuItem13})
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem8.Text = "&DataSource"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem9.Text = "&Create New DataSource"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem10.Text = "&Edit Existing DataSource"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(197, 6)
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem11.Text = "Convert &DataSource"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Enabled = False
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem12.Text = "Convert &Mark-Up"
        Me.ToolStripMenuItem12.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(197, 6)
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem13.Text = "&Update DataSource"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem14.Text = "&New Estimate"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem15.Text = "&Existing Estimate"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(180, 6)
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem17, Me.ToolStripMenuItem18})
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem16.Text = "&Assemblys"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem17.Text = "&New Assembly"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem18.Text = "&Edit Assembly"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(180, 6)
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem19.Text = "&Job Status Summary"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(180, 6)
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem21, Me.ToolStripMenuItem22, Me.ToolStripSeparator9, Me.ToolStripMenuItem23, Me.ToolStripMenuItem24, Me.ToolStripSeparator10, Me.ToolStripMenuItem25})
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem20.Text = "&DataSource"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem21.Text = "&Create New DataSource"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem22.Text = "&Edit Existing DataSource"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(197, 6)
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem23.Text = "Convert &DataSource"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Enabled = False
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem24.Text = "Convert &Mark-Up"
        Me.ToolStripMenuItem24.Visible = False
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(197, 6)
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem25.Text = "&Update DataSource"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(35, 293)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "V  1.05 c"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SaveFileDialog1
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 371)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(570, 22)
        Me.StatusStrip1.TabIndex = 26
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 167)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(129, 73)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 246)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(123, 44)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(171, 167)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 120)
        Me.GroupBox3.TabIndex = 31
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Registered To:"
        Me.GroupBox3.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 69)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 14)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "StrRegistration #"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 49)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Registration #"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 23)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Company Name"
        '
        'ZalveNex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(407, 317)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me._Frame2_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(257, 225)
        Me.MaximizeBox = False
        Me.Name = "ZalveNex"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Simply Estimating"
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me._Frame2_0.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me.AboutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalculatorControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExistingEstimateControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MathCalculatorControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NewEstimateControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VDCalcControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuAssemblys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuExEst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuExInvHelpt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
