Option Strict Off
Option Explicit On
''' <summary>
''' An assembly inserted into an estimate: the EstAsmInfo row EAId ("ASM: name") and its lines, the
''' EstAssemblyDetail rows whose [job id] is EAId, in a grid window like the section window
''' (EstSecForm, whose shared procedures it uses): Materials Selection (TV2EstAssembly adds its picks
''' to MSHFlexGrid2), the cell editor and the Edit menu, its own labor mode and rate (EstAsmInfo
''' fields 9 and 10, Form2 form_id 3) and Return To Estimate.
''' </summary>
Friend Class EstAssemblyDetail
    Inherits System.Windows.Forms.Form

    Public WithEvents MSHFlexGrid2 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    Public WithEvents CellEditor As New System.Windows.Forms.TextBox
    Public WithEvents AssemblyName As New System.Windows.Forms.TextBox
    Public WithEvents AssemblyDescription As New System.Windows.Forms.TextBox
    Public WithEvents MaterialsSelectionButton As New System.Windows.Forms.Button
    Public WithEvents Command1 As New System.Windows.Forms.Button
    Public WithEvents TotalMaterials As New System.Windows.Forms.TextBox
    Public WithEvents TotalLabor As New System.Windows.Forms.TextBox
    Public WithEvents TotalTax As New System.Windows.Forms.TextBox
    Public WithEvents txtTotal As New System.Windows.Forms.TextBox
    Public WithEvents Label6 As New System.Windows.Forms.Label
    Public WithEvents FlexgridFrame As New System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As New System.Windows.Forms.ToolTip
    Friend WithEvents MainMenu1 As New System.Windows.Forms.MenuStrip
    Friend WithEvents MatSelmnu As New System.Windows.Forms.ToolStripMenuItem("&Material Selection")
    Friend WithEvents Returnmnu As New System.Windows.Forms.ToolStripMenuItem("&Return To Estimate")
    Friend WithEvents Exitmnu As New System.Windows.Forms.ToolStripMenuItem("&Exit")
    Friend WithEvents Editmnu As New System.Windows.Forms.ToolStripMenuItem("&Edit")
    Friend WithEvents editCut As New System.Windows.Forms.ToolStripMenuItem("Cut &Row")
    Friend WithEvents editcopy As New System.Windows.Forms.ToolStripMenuItem("&Copy Row")
    Friend WithEvents editpaste As New System.Windows.Forms.ToolStripMenuItem("&Paste Row")
    Friend WithEvents editselect As New System.Windows.Forms.ToolStripMenuItem("&Select All")
    Friend WithEvents editinsert As New System.Windows.Forms.ToolStripMenuItem("&Insert Row")
    Friend WithEvents editdelete As New System.Windows.Forms.ToolStripMenuItem("&Delete Row(s)")
    Friend WithEvents mnul1 As New System.Windows.Forms.ToolStripMenuItem("Labor Units Are &Hrly Rates")
    Friend WithEvents mnul2 As New System.Windows.Forms.ToolStripMenuItem("Labor Units Are Periods Of &Time")
    Friend WithEvents mnuhello As New System.Windows.Forms.ToolStripMenuItem("Hello")
    Friend WithEvents mnusetrate As New System.Windows.Forms.ToolStripMenuItem(" &Set Hrly Rate")
    Friend WithEvents ContextMenuStrip2 As New System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MaterialSelecionToolStripMenuItem As New System.Windows.Forms.ToolStripMenuItem("Material Selecion")
    Friend WithEvents ToolStripMenuItem6 As New System.Windows.Forms.ToolStripMenuItem("Cut &Row")
    Friend WithEvents ToolStripMenuItem7 As New System.Windows.Forms.ToolStripMenuItem("&Copy Row")
    Friend WithEvents ToolStripMenuItem8 As New System.Windows.Forms.ToolStripMenuItem("&Paste Row")
    Friend WithEvents ToolStripMenuItem9 As New System.Windows.Forms.ToolStripMenuItem("&Select All")
    Friend WithEvents ToolStripMenuItem10 As New System.Windows.Forms.ToolStripMenuItem("&Insert Row")
    Friend WithEvents ToolStripMenuItem11 As New System.Windows.Forms.ToolStripMenuItem("&Delete Row(s)")
    Dim cellRow As Integer
    ' The assembly's labor mode: True while its labor field is an hourly rate.
    Dim est_asm_hrlyrate As Boolean

    ''' <summary>
    ''' The window laid out as the section window: name and description, Materials Selection and
    ''' Return To Estimate, the labor mode, the grid (with its cell editor and menu) and the totals.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Dim frame As System.Windows.Forms.GroupBox
        Dim boxes() As System.Windows.Forms.TextBox = {TotalMaterials, TotalLabor, TotalTax, txtTotal}
        Dim captions() As String = {"Total Materials", "Total Labor", "Total Tax", "TOTAL"}
        Dim c As Integer
        Me.MSHFlexGrid2 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
        Me.SuspendLayout()
        Me.Name = "EstAssemblyDetail"
        Me.Text = "Assembly View/Edit"
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(173, 218, 202)
        Me.ClientSize = New System.Drawing.Size(800, 590)
        Me.ControlBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {New System.Windows.Forms.ToolStripMenuItem("&File", Nothing, MatSelmnu, Returnmnu, Exitmnu), Editmnu, New System.Windows.Forms.ToolStripMenuItem("&Labor Rate", Nothing, mnul1, mnul2, mnuhello, mnusetrate)})
        Editmnu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {editCut, editcopy, editpaste, editselect, editinsert, editdelete})
        ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MaterialSelecionToolStripMenuItem, ToolStripMenuItem6, ToolStripMenuItem7, ToolStripMenuItem8, ToolStripMenuItem9, ToolStripMenuItem10, ToolStripMenuItem11})
        Me.MainMenuStrip = MainMenu1
        Me.Controls.Add(MainMenu1)
        frame = New System.Windows.Forms.GroupBox With {.Text = "Assembly Name", .Bounds = New System.Drawing.Rectangle(19, 43, 233, 57)}
        AssemblyName.SetBounds(8, 24, 217, 20)
        frame.Controls.Add(AssemblyName)
        Me.Controls.Add(frame)
        frame = New System.Windows.Forms.GroupBox With {.Text = "Assembly Description", .Bounds = New System.Drawing.Rectangle(288, 47, 505, 115)}
        AssemblyDescription.Multiline = True
        AssemblyDescription.SetBounds(8, 16, 489, 89)
        frame.Controls.Add(AssemblyDescription)
        Me.Controls.Add(frame)
        AssemblyName.ReadOnly = True
        AssemblyDescription.ReadOnly = True
        MaterialsSelectionButton.Text = "Materials Selection"
        MaterialsSelectionButton.SetBounds(296, 171, 137, 25)
        Command1.Text = "Return To Estimate"
        Command1.SetBounds(464, 171, 137, 25)
        Label6.SetBounds(8, 203, 257, 17)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {MaterialsSelectionButton, Command1, Label6})
        FlexgridFrame.SetBounds(3, 219, 795, 315)
        FlexgridFrame.ContextMenuStrip = ContextMenuStrip2
        MSHFlexGrid2.SetBounds(3, 16, 786, 293)
        CellEditor.BorderStyle = System.Windows.Forms.BorderStyle.None
        CellEditor.Visible = False
        FlexgridFrame.Controls.Add(MSHFlexGrid2)
        FlexgridFrame.Controls.Add(CellEditor)
        Me.Controls.Add(FlexgridFrame)
        For c = 0 To 3
            boxes(c).ReadOnly = True
            boxes(c).TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            boxes(c).SetBounds(219 + 144 * c, 540, 113, 20)
            Me.Controls.Add(boxes(c))
            Me.Controls.Add(New System.Windows.Forms.Label With {.Text = captions(c), .Bounds = New System.Drawing.Rectangle(219 + 144 * c, 564, 113, 17), .TextAlign = System.Drawing.ContentAlignment.TopCenter})
        Next
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' Shows the assembly EAId of the estimate: name, description and labor mode from EstAsmInfo,
    ''' and its lines. Its picker (TV2EstAssembly) uses the estimate's price list.
    ''' </summary>
    Private Sub EstAssemblyDetail_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        findrecordEA()
        AssemblyName.Text = airs.Fields(0).Value & ""
        AssemblyDescription.Text = airs.Fields(1).Value & ""
        est_asm_hrlyrate = airs.Fields(9).Value & "" <> "time"
        If est_asm_hrlyrate = False Then est_asm_labor_rate = airs.Fields(10).Value & ""
        airs.Close()
        aidbconn.Close()
        est_asm_datapath = datapath
        est_asm_is_loaded = True
        FlexgridFrame.Text = "DataSource = -> " & datasrc
        fill_lines()
    End Sub

    ''' <summary>
    ''' Opens airs on the assembly's EstAsmInfo row.
    ''' </summary>
    Sub findrecordEA()
        open_key(airs, aidbconn, "select * from EstAsmInfo where [ID#] = ?", EAId)
    End Sub

    ''' <summary>
    ''' Fills the grid from the assembly's lines and works out the totals; the labor menu, Label6 and
    ''' column 5 follow the labor mode.
    ''' </summary>
    Sub fill_lines()
        Dim widths() As Integer = {600, 750, 3700, 525, 975, 850, 700, 1080, 1080, 1080}
        Dim c As Integer
        mnul1.Checked = est_asm_hrlyrate
        mnul2.Checked = Not est_asm_hrlyrate
        mnusetrate.Visible = Not est_asm_hrlyrate
        mnuhello.Visible = Not est_asm_hrlyrate
        mnuhello.Text = "    Labor Rate = " & est_asm_labor_rate
        If est_asm_hrlyrate = True Then Label6.Text = "Labor: Hrly Rate" Else Label6.Text = "Labor: Periods Of Time  @  " & est_asm_labor_rate & "/hr"
        EstSecForm.lines_to_grid(MSHFlexGrid2, "EstAssemblyDetail", EAId, est_asm_hrlyrate)
        For c = 0 To 9
            MSHFlexGrid2.set_ColWidth(c, widths(c))
        Next
        recaculate_flexgridTotals()
    End Sub

    ''' <summary>
    ''' Sums grid columns 7, 8 and 9 into the total boxes; in time mode column 8 holds labor units,
    ''' priced at est_asm_labor_rate.
    ''' </summary>
    Sub recaculate_flexgridTotals()
        Dim totmat, totlab, tottax As Double
        Dim r As Integer
        For r = 2 To MSHFlexGrid2.Rows - 1
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 7)) Then totmat = totmat + CDbl(MSHFlexGrid2.get_TextMatrix(r, 7))
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 8)) Then totlab = totlab + CDbl(MSHFlexGrid2.get_TextMatrix(r, 8))
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 9)) Then tottax = tottax + CDbl(MSHFlexGrid2.get_TextMatrix(r, 9))
        Next
        If est_asm_hrlyrate = False And IsNumeric(est_asm_labor_rate) Then totlab = totlab * CDbl(est_asm_labor_rate)
        TotalMaterials.Text = FormatCurrency(totmat, 2)
        TotalLabor.Text = FormatCurrency(totlab, 2)
        TotalTax.Text = FormatCurrency(tottax, 2)
        txtTotal.Text = FormatCurrency(totmat + totlab + tottax, 2)
    End Sub

    Private Sub MaterialsSelectionButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaterialsSelectionButton.Click, MatSelmnu.Click, MaterialSelecionToolStripMenuItem.Click
        TV2EstAssembly.Show()
        TV2EstAssembly.BringToFront()
    End Sub

    ''' <summary>
    ''' Return To Estimate (button and menus; Exit too): the assembly's totals go to its EstAsmInfo
    ''' row and its line in the estimate (EstSecForm.carry_totals), and the window closes.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click, Returnmnu.Click, Exitmnu.Click
        TV2EstAssembly.Close()
        findrecordEA()
        EstSecForm.carry_totals(airs, "EstAssemblyDetail", EAId, est_asm_hrlyrate, est_asm_labor_rate)
        aidbconn.Close()
        est_asm_is_loaded = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Labor Units Are Hrly Rates / Periods Of Time / Set Hrly Rate: the assembly's labor mode, and
    ''' in time mode its rate (asked for in Form2 when there is none or on Set Hrly Rate; closed with
    ''' no rate the mode stays), kept in EstAsmInfo fields 9 and 10.
    ''' </summary>
    Private Sub mnul1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnul1.Click, mnul2.Click, mnusetrate.Click
        If eventSender IsNot mnul1 And (est_asm_labor_rate = "" Or eventSender Is mnusetrate) Then
            form_id = 3
            Form2.ShowDialog()
            If est_asm_labor_rate = "" Then Exit Sub
        End If
        est_asm_hrlyrate = eventSender Is mnul1
        findrecordEA()
        If est_asm_hrlyrate = True Then airs.Fields(9).Value = "hrly" Else airs.Fields(9).Value = "time"
        If est_asm_hrlyrate = True Then airs.Fields(10).Value = System.DBNull.Value Else airs.Fields(10).Value = est_asm_labor_rate
        airs.Update()
        airs.Close()
        aidbconn.Close()
        fill_lines()
    End Sub

    Private Sub MSHFlexGrid2_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.DblClick
        If MSHFlexGrid2.Col = 0 Or MSHFlexGrid2.Col > 6 Then Exit Sub
        If MSHFlexGrid2.Row < 2 Then
            Beep()
            Exit Sub
        End If
        cellRow = MSHFlexGrid2.Row
        cellCol = MSHFlexGrid2.Col
        CellEditor.SetBounds(MSHFlexGrid2.Left + Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(MSHFlexGrid2.CellLeft), MSHFlexGrid2.Top + Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(MSHFlexGrid2.CellTop), Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(MSHFlexGrid2.CellWidth), Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(MSHFlexGrid2.CellHeight))
        CellEditor.Text = MSHFlexGrid2.get_TextMatrix(cellRow, cellCol)
        CellEditor.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
        CellEditor.Visible = True
        CellEditor.BringToFront()
        CellEditor.Focus()
        CellEditor.SelectAll()
    End Sub

    Sub hidecelleditor(ByVal save As Boolean)
        CellEditor.Visible = False
        If save = False Then Exit Sub
        EstSecForm.edit_line(MSHFlexGrid2, cellRow, cellCol, CellEditor.Text, "EstAssemblyDetail", EAId, est_asm_hrlyrate, est_asm_labor_rate)
        recaculate_flexgridTotals()
    End Sub

    Private Sub CellEditor_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CellEditor.KeyPress
        If eventArgs.KeyChar = Chr(13) Or eventArgs.KeyChar = Chr(27) Then
            hidecelleditor(eventArgs.KeyChar = Chr(13))
            MSHFlexGrid2.Focus()
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub CellEditor_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CellEditor.Leave
        If CellEditor.Visible = True Then hidecelleditor(True)
    End Sub

    Private Sub MSHFlexGrid2_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.Scroll
        If CellEditor.Visible = True Then hidecelleditor(False)
    End Sub

    Private Sub MSHFlexGrid2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.Enter
        Editmnu.Enabled = True
        MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
    End Sub

    Private Sub MSHFlexGrid2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.Leave
        Editmnu.Enabled = False
    End Sub

    Private Sub MSHFlexGrid2_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.LeaveCell
        MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFC0)
    End Sub

    Private Sub MSHFlexGrid2_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_MouseUpEvent) Handles MSHFlexGrid2.MouseUpEvent
        Editmnu.Enabled = True
        If eventArgs.button = 2 Then ContextMenuStrip2.Show(MSHFlexGrid2, eventArgs.x, eventArgs.y)
    End Sub

    Private Sub editCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles editCut.Click, ToolStripMenuItem6.Click
        EstSecForm.copy_line(MSHFlexGrid2)
        cutvar = True
        editdelete_Click(editdelete, New System.EventArgs())
    End Sub

    Private Sub editcopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles editcopy.Click, ToolStripMenuItem7.Click
        EstSecForm.copy_line(MSHFlexGrid2)
    End Sub

    Private Sub editpaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles editpaste.Click, ToolStripMenuItem8.Click
        EstSecForm.paste_line(MSHFlexGrid2, "EstAssemblyDetail", EAId, est_asm_hrlyrate, est_asm_labor_rate)
        recaculate_flexgridTotals()
    End Sub

    Private Sub editselect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles editselect.Click, ToolStripMenuItem9.Click
        EstSecForm.select_all(MSHFlexGrid2)
    End Sub

    Private Sub editinsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles editinsert.Click, ToolStripMenuItem10.Click
        If EstSecForm.insert_line(MSHFlexGrid2, "EstAssemblyDetail", EAId) Then fill_lines()
    End Sub

    Private Sub editdelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles editdelete.Click, ToolStripMenuItem11.Click
        If EstSecForm.delete_lines(MSHFlexGrid2, "EstAssemblyDetail", EAId) Then fill_lines()
    End Sub

    Private Sub TotalLabor_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TotalLabor.MouseMove
        If est_asm_hrlyrate = False Then
            ToolTip1.SetToolTip(TotalLabor, "Labor units @ " & est_asm_labor_rate & "/hr")
        Else
            ToolTip1.SetToolTip(TotalLabor, "Labor Total")
        End If
    End Sub

    ''' <summary>
    ''' Lists the stored assemblies (AssemblyInfo names) in combo for Insert Assembly. The text is
    ''' blanked first, so no earlier pick is taken as a new one.
    ''' </summary>
    Friend Shared Sub list_assemblies(ByVal combo As System.Windows.Forms.ComboBox)
        combo.Text = ""
        combo.Items.Clear()
        If aidbconn.State = ADODB.ObjectStateEnum.adStateClosed Then aidbconn.Open(dftprovstring & dftopenstring)
        If airs.State = ADODB.ObjectStateEnum.adStateOpen Then airs.Close()
        airs.Open("select * from AssemblyInfo order by Name", aidbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Do Until airs.EOF
            combo.Items.Add(airs.Fields(1).Value & "")
            airs.MoveNext()
        Loop
        airs.Close()
        aidbconn.Close()
    End Sub

    ''' <summary>
    ''' Inserts the stored assembly name into the estimate as the take-off window's AssemblyCombo
    ''' does: an EstAsmInfo row "ASM: name" of the job (a name the job has already gets "-#2", "-#3"
    ''' ...) with the assembly's description, labor mode and rate, its AssemblyDetail lines copied to
    ''' EstAssemblyDetail (numbered from 1, [job id] = its EAId), its line at the end of grid
    ''' (SourceRowVariable), and the assembly shown in this window. A name not found, or an assembly
    ''' with no lines, is reported and nothing is added.
    ''' </summary>
    Friend Shared Sub insert_assembly(ByVal grid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByVal name As String)
        Dim asmname As String
        Dim desc, mode, rate As Object
        open_key(airs, aidbconn, "select * from AssemblyInfo where Name = ?", name)
        If airs.BOF Then
            airs.Close()
            aidbconn.Close()
            MsgBox("Assembly " & name & " Not Found!", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        open_key(adrs, addbconn, "select * from AssemblyDetail where [job id] = ? order by tag", airs.Fields(0).Value)
        desc = airs.Fields(2).Value
        mode = airs.Fields(9).Value
        rate = airs.Fields(10).Value
        If adrs.BOF Then
            adrs.Close()
            addbconn.Close()
            airs.Close()
            aidbconn.Close()
            MsgBox("Assembly Not Complete! Unable to process.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        asmname = "ASM: " & name
        a = 2
        Do
            open_key(airs, aidbconn, "select * from EstAsmInfo where Name = ? and jobid = ?", asmname, jobidnumber)
            If airs.BOF Then Exit Do
            asmname = "ASM: " & name & "-#" & CStr(a)
            a = a + 1
        Loop
        airs.AddNew()
        airs.Fields(0).Value = asmname
        airs.Fields(1).Value = desc
        airs.Fields(7).Value = jobidnumber
        airs.Fields(9).Value = mode
        airs.Fields(10).Value = rate
        airs.Update()
        EAId = airs.Fields(8).Value
        airs.Close()
        aidbconn.Close()
        EstSecForm.open_lines("EstAssemblyDetail", EAId)
        ln = 1
        Do Until adrs.EOF
            edrs.AddNew()
            edrs.Fields(0).Value = ln
            For a = 1 To 16
                If a <> 15 Then edrs.Fields(a).Value = adrs.Fields(a).Value
            Next
            edrs.Fields(17).Value = EAId
            edrs.Update()
            ln = ln + 1
            adrs.MoveNext()
        Loop
        adrs.Close()
        addbconn.Close()
        close_EstimateDetail()
        SourceRowVariable = grid.Rows - 1
        grid.AddItem(CStr(SourceRowVariable))
        grid.set_TextMatrix(SourceRowVariable + 1, 2, asmname)
        If EstAssemblyDetail.Visible = True Then EstAssemblyDetail.Close()
        EstAssemblyDetail.Show()
    End Sub
End Class
