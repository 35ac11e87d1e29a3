' Declares the controls of a Windows Forms form as one part of a partial class, plus one helper
' that gives its grid fixed column widths. The controls are two context menus with items and
' separators, a file-open dialog, an ActiveX hierarchical flex grid in a group box, and labels,
' text boxes and buttons grouped in frames. Every control field is WithEvents, so handlers
' elsewhere in the class can attach with Handles clauses. Assigning a new control to one of these
' fields moves those handlers onto it.
#Region "Namespaces "
Imports System
Imports System.Data.OleDb
Imports ADODB
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlClient


#End Region

Partial Class EstSecForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The two ContextMenuStrip fields are Friend while most item fields are Public, so code
    ''' outside the project can reach individual menu items but not the strips themselves.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Public WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Public WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MaterialSelecionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Columns are addressed by zero-based index through the set_ColWidth accessor that the ActiveX
    ''' wrapper exposes in place of an indexed ColWidth property.
    ''' </summary>
    Public WithEvents MSHFlexGrid2 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents FlexgridFrame As System.Windows.Forms.GroupBox
    Public WithEvents CellEditor As System.Windows.Forms.TextBox
    Public WithEvents txtTotal As System.Windows.Forms.TextBox
    Public WithEvents TotalTax As System.Windows.Forms.TextBox
    Public WithEvents TotalLabor As System.Windows.Forms.TextBox
    Public WithEvents TotalMaterials As System.Windows.Forms.TextBox
    Public WithEvents MaterialsSelectionButton As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents AssemblyName As System.Windows.Forms.TextBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents AssemblyDescription As System.Windows.Forms.TextBox
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents TakeOffWindow As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Reads no state and returns nothing, so calling it again just reapplies the same widths. It
    ''' needs the grid to exist already, and columns past index 9 keep whatever width they had.
    ''' </summary>
    Private Sub set_cols()
        'this just sets the colsizes in the flexgrid once so i can live life in peace
        MSHFlexGrid2.set_ColWidth(0, 600)
        MSHFlexGrid2.set_ColWidth(1, 750)
        ' Column 2 gets 3700 of the 11340 total across the ten columns, roughly a third and by far
        ' the widest.
        MSHFlexGrid2.set_ColWidth(2, 3700)
        MSHFlexGrid2.set_ColWidth(3, 525)
        MSHFlexGrid2.set_ColWidth(4, 975)
        MSHFlexGrid2.set_ColWidth(5, 850)
        MSHFlexGrid2.set_ColWidth(6, 700)
        ' Columns 7, 8 and 9 each get 1080, 3240 together, so they line up evenly. Changing one of
        ' them alone breaks that match.
        MSHFlexGrid2.set_ColWidth(7, 1080)
        MSHFlexGrid2.set_ColWidth(8, 1080)
        MSHFlexGrid2.set_ColWidth(9, 1080)
    End Sub
End Class
