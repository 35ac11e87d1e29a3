Partial Class ZalveNex
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        watchfile = New System.IO.FileSystemWatcher()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            Static fTerminateCalled As Boolean
            If Not fTerminateCalled Then
                Form_Terminate()
                fTerminateCalled = True
            End If
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents _Frame2_0 As System.Windows.Forms.GroupBox
    Public WithEvents _Label4_5 As System.Windows.Forms.Label
    Public WithEvents _Label4_4 As System.Windows.Forms.Label
    Public WithEvents _Label4_3 As System.Windows.Forms.Label
    Public WithEvents _Label5_5 As System.Windows.Forms.Label
    Public WithEvents _Label5_4 As System.Windows.Forms.Label
    Public WithEvents _Label5_3 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents AboutControl As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents CalculatorControl As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents ExistingEstimateControl As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents Frame2 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents HelpControl As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents Label4 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label5 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents MathCalculatorControl As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents NewEstimateControl As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents VDCalcControl As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuAssemblys As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuExEst As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuExInvHelpt As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Public WithEvents mnuCompanyInfo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDftDS As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPlainPaper As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLetterhead As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrintOptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuUSA As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAU As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSelectCountry As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTaxMat As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTaxMatLab As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTaxes As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents space_22 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuSetUp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEnableNet As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuspace44 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuSelectInv As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSelectEst As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents space124599 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnusync As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuoptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents space402 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _NewEstimateControl_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _ExistingEstimateControl_3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents spacer5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menJobSummary As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEstimate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menufulldocs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuQuickStart As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuWarranty As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAboutDataSources As System.Windows.Forms.ToolStripMenuItem
End Class
