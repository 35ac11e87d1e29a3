' Declares the controls and components of the Windows Forms window TV3 as fields of the form
' class, with no logic of its own. Each field is declared WithEvents, so any method with a Handles
' clause that names one of these fields is attached to that control's events. The Compatibility
' import supplies the VB6 control-array types used by Frame2 and lblFieldLabel.
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class TV3
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Public fields let any code holding a TV3 instance read and change these controls directly.
    ''' Because they are WithEvents, assigning a new control to a field moves the Handles-based
    ''' handlers from the old control to the new one.
    ''' </summary>
    Public WithEvents _Frame2_0 As System.Windows.Forms.GroupBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Friend limits access to code in the same assembly, unlike the Public controls around it.
    ''' </summary>
    Friend WithEvents TreeView3 As System.Windows.Forms.TreeView
    Public WithEvents _Frame2_1 As System.Windows.Forms.GroupBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents _lblFieldLabel_18 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_17 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents _lblFieldLabel_19 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_16 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_15 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_14 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_11 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_0 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' The two file dialogs and the two timers are separate components, each with its own settings
    ''' and events.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' The VB6 compatibility arrays group controls under one name with an integer index, so one
    ''' handler can serve every member.
    ''' </summary>
    Public WithEvents Frame2 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents lblFieldLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents SectionName As System.Windows.Forms.TextBox
    Public WithEvents txtMarkUp As System.Windows.Forms.TextBox
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents txtTax As System.Windows.Forms.TextBox
    Public WithEvents txtLabRate As System.Windows.Forms.TextBox
    Public WithEvents txtMatCost As System.Windows.Forms.TextBox
    Public WithEvents txtUnit As System.Windows.Forms.TextBox
    Public WithEvents txtCatalogNo As System.Windows.Forms.TextBox
    Public WithEvents txtMfr As System.Windows.Forms.TextBox
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
#End Region 
End Class
