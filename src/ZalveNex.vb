Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB.FieldAttributeEnum 'added for .NET conversion
Imports System.Data.OleDb 'for opening tables
Imports System.IO 'added for .NET conversion

Imports Microsoft.VisualBasic.Compatibility.VB6

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class ZalveNex
    Inherits System.Windows.Forms.Form

    'PURPOSE: which estimate to create, whether it is an existing estimate
    'or a new one

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' These four are not WithEvents, so their events can only be wired with AddHandler.
    ''' CommonDialog1Open and CommonDialog1Save are separate instances from OpenFileDialog1 and
    ''' SaveFileDialog1, so filters or folders set on one pair do not carry over to the other.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Public CommonDialog1Font As System.Windows.Forms.FontDialog
    Friend WithEvents ConvertAssemblsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertCustomerDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ZAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UKToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PocketPCPCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PCPocketPCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' The "A" alias is the ANSI entry point, which matches how a plain Declare marshals String
    ''' arguments. Switching to the wide entry point would also need Unicode on the Declare.
    ''' </summary>
    Private Declare Function GetModuleHandle Lib "kernel32" Alias "GetModuleHandleA" (ByRef lpModuleName As String) As Integer

    ''' <summary>
    ''' These are the Win32 show-window codes and must keep their values. They are Short but widen
    ''' to Integer when passed as nCmdShow, so SW_SHOWMAXIMIZED passes 3.
    ''' </summary>
    Private Const SW_SHOW As Short = 5
    Private Const SW_SHOWDEFAULT As Short = 10
    Private Const SW_SHOWMAXIMIZED As Short = 3
    Private Const SW_SHOWMINIMIZED As Short = 2
    ''' <summary>
    ''' Passed ByRef to GetWindowRect (stubs/Win32.vb), which fills the fields by name, so they must
    ''' keep these names and stay Integers. Right and Bottom are edges, not sizes: a window at x 100
    ''' that is 800 wide gives Left 100 and Right 900, so its width is Right minus Left.
    ''' </summary>
    Private Structure RECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure

    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to it and its events need
    ''' AddHandler. It stays Nothing until some code assigns a watcher, and a watcher raises nothing
    ''' until EnableRaisingEvents is True.
    ''' </summary>
    Public watchfile As System.IO.FileSystemWatcher

End Class
