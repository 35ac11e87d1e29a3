Option Strict Off
Option Explicit On
Partial Friend Class EstSecForm
    Inherits System.Windows.Forms.Form
    Dim cellRow As Integer
    ' The estimate's price list, given back at Return To Estimate after the picker used the
    ' section's own (sec_datapath, sec_datasrc).
    Dim est_datapath, est_datasrc As String

    ''' <summary>
    ''' Shows the section SecDetailId of the job jobidnumber: its name, description and labor mode
    ''' from SectionInfo and its SectionDetail lines. Its price list starts as the estimate's.
    ''' </summary>
    Private Sub EstSecForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        findrecordSI()
        AssemblyName.Text = eirs.Fields(0).Value & ""
        AssemblyDescription.Text = eirs.Fields(1).Value & ""
        sec_hrlyrate = eirs.Fields(9).Value & "" <> "time"
        If sec_hrlyrate = False Then sec_labor_rate = eirs.Fields(10).Value & ""
        eirs.Close()
        close_ei()
        Text1.Text = CNS
        Text2.Text = CStr(jobidnumber)
        est_datapath = datapath
        est_datasrc = datasrc
        sec_datapath = datapath
        sec_datasrc = datasrc
        FlexgridFrame.Text = "DataSource = -> " & sec_datasrc
        mnul1.Checked = sec_hrlyrate
        mnul2.Checked = Not sec_hrlyrate
        mnusetrate.Visible = Not sec_hrlyrate
        mnuhello.Visible = Not sec_hrlyrate
        mnuhello.Text = "    Labor Rate = " & sec_labor_rate
        fill_lines()
    End Sub

    ''' <summary>
    ''' Fills the grid from the section's lines and works out the totals; column 5 and Label6 follow
    ''' the section's labor mode.
    ''' </summary>
    Sub fill_lines()
        If sec_hrlyrate = True Then Label6.Text = "Hrly Rate" Else Label6.Text = "Periods Of Time  @  " & sec_labor_rate & "/hr"
        lines_to_grid(MSHFlexGrid2, "SectionDetail", SecDetailId, sec_hrlyrate)
        set_cols()
        recaculate_flexgridTotals()
    End Sub

    ''' <summary>
    ''' Material Selection (button and menus): the section's picker (TV2Sections) on the section's
    ''' price list, which stands for the estimate's until Return To Estimate.
    ''' </summary>
    Private Sub MaterialsSelectionButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaterialsSelectionButton.Click, MaterialSelecionToolStripMenuItem.Click, MatSelmnu.Click, ToolStripMenuItem2.Click
        datapath = sec_datapath
        datasrc = sec_datasrc
        ms_open = True
        TV2Sections.Show()
        TV2Sections.BringToFront()
    End Sub

    ''' <summary>
    ''' Return To Estimate (button and menus; Exit too): the section's totals go to its SectionInfo
    ''' row and its line in the estimate (carry_totals), the estimate's price list comes back and the
    ''' window closes.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click, Returnmnu.Click, ToolStripMenuItem3.Click, Exitmnu.Click, ToolStripMenuItem5.Click
        mat_close()
        datapath = est_datapath
        datasrc = est_datasrc
        findrecordSI()
        carry_totals(eirs, "SectionDetail", SecDetailId, sec_hrlyrate, sec_labor_rate)
        close_ei()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Labor Units Are Hrly Rates: the section's labor field is an hourly rate again (SectionInfo
    ''' fields 9 and 10).
    ''' </summary>
    Private Sub mnul1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnul1.Click
        mnul1.Checked = True
        mnul2.Checked = False
        sec_hrlyrate = True
        findrecordSI()
        eirs.Fields(9).Value = "hrly"
        eirs.Fields(10).Value = System.DBNull.Value
        eirs.Update()
        eirs.Close()
        close_ei()
        mnusetrate.Visible = False
        mnuhello.Visible = False
        fill_lines()
    End Sub

    ''' <summary>
    ''' Double-clicking a line's quantity, description, unit, price, labor or tax cell lays the cell
    ''' editor over it.
    ''' </summary>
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
        CellEditor.Visible = True
        CellEditor.BringToFront()
        CellEditor.Focus()
        CellEditor.SelectAll()
    End Sub

    ''' <summary>
    ''' Hides the cell editor; with save True its text goes into the cell and the line first.
    ''' </summary>
    Sub hidecelleditor(ByVal save As Boolean)
        CellEditor.Visible = False
        If save = False Then Exit Sub
        edit_line(MSHFlexGrid2, cellRow, cellCol, CellEditor.Text, "SectionDetail", SecDetailId, sec_hrlyrate, sec_labor_rate)
        recaculate_flexgridTotals()
    End Sub

    ''' <summary>
    ''' Enter keeps the edit and Escape drops it; leaving the editor another way keeps it.
    ''' </summary>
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

    ''' <summary>
    ''' A click in the grid turns the Edit menu on again; the right button opens the grid's menu.
    ''' </summary>
    Private Sub MSHFlexGrid2_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_MouseUpEvent) Handles MSHFlexGrid2.MouseUpEvent
        Editmnu.Enabled = True
        If eventArgs.button = 2 Then ContextMenuStrip2.Show(MSHFlexGrid2, eventArgs.x, eventArgs.y)
    End Sub

    Private Sub editCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles editCut.Click, ToolStripMenuItem6.Click
        copy_line(MSHFlexGrid2)
        cutvar = True
        editdelete_Click(editdelete, New System.EventArgs())
    End Sub

    Private Sub editcopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles editcopy.Click, ToolStripMenuItem7.Click
        copy_line(MSHFlexGrid2)
    End Sub

    Private Sub editpaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles editpaste.Click, ToolStripMenuItem8.Click
        paste_line(MSHFlexGrid2, "SectionDetail", SecDetailId, sec_hrlyrate, sec_labor_rate)
        recaculate_flexgridTotals()
    End Sub

    Private Sub editselect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles editselect.Click, ToolStripMenuItem9.Click
        select_all(MSHFlexGrid2)
    End Sub

    Private Sub editinsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles editinsert.Click, ToolStripMenuItem10.Click
        If insert_line(MSHFlexGrid2, "SectionDetail", SecDetailId) Then fill_lines()
    End Sub

    Private Sub editdelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles editdelete.Click, ToolStripMenuItem11.Click
        If delete_lines(MSHFlexGrid2, "SectionDetail", SecDetailId) Then fill_lines()
    End Sub

    ''' <summary>
    ''' As in the assembly notes, a first Enter starts a new line and a second one in a row moves
    ''' on, which saves the description (Leave).
    ''' </summary>
    Private Sub AssemblyDescription_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles AssemblyDescription.KeyPress
        enter_moves_on(eventArgs, MaterialsSelectionButton)
    End Sub

    ''' <summary>
    ''' A first Enter in a box starts a new line; a second one in a row is kept out of the box and
    ''' moves on to nextctl. The estimate window's job name does the same.
    ''' </summary>
    Friend Shared Sub enter_moves_on(ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal nextctl As System.Windows.Forms.Control)
        If e.KeyChar <> Chr(13) Or crFlag = False Then
            crFlag = e.KeyChar = Chr(13)
        Else
            crFlag = False
            e.Handled = True
            nextctl.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The description is kept in SectionInfo field 1.
    ''' </summary>
    Private Sub AssemblyDescription_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AssemblyDescription.Leave
        AssemblyDescription.BackColor = System.Drawing.SystemColors.Window
        findrecordSI()
        eirs.Fields(1).Value = AssemblyDescription.Text
        eirs.Update()
        eirs.Close()
        close_ei()
    End Sub

    Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter, MaterialsSelectionButton.Enter, AssemblyDescription.Enter, CellEditor.Enter
        eventSender.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
    End Sub

    Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave, MaterialsSelectionButton.Leave
        eventSender.BackColor = System.Drawing.SystemColors.Control
    End Sub

    Private Sub TotalLabor_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TotalLabor.MouseMove
        If sec_hrlyrate = False Then
            ToolTip1.SetToolTip(TotalLabor, "Labor units @ " & sec_labor_rate & "/hr")
        Else
            ToolTip1.SetToolTip(TotalLabor, "Labor Total")
        End If
    End Sub

    ' What follows is shared by this window and the estimate's assembly window (EstAssemblyDetail):
    ' the lines of a section or assembly are the rows of a detail table (SectionDetail,
    ' EstAssemblyDetail) whose [job id] is its id, line k on grid row k + 1.

    ''' <summary>
    ''' Opens edrs, updatable, on the lines of id in table, in Tag order.
    ''' </summary>
    Friend Shared Sub open_lines(ByVal table As String, ByVal id As Integer)
        open_key(edrs, eddbconn, "select * from [" & table & "] where [job id] = ? Order By Tag", id)
    End Sub

    ''' <summary>
    ''' Puts the lines into grid from row 2, columns 1 to 9 from fields 3 to 11: null text as a
    ''' space, a null amount as 0. Column 5 is titled by the labor mode.
    ''' </summary>
    Friend Shared Sub lines_to_grid(ByVal grid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByVal table As String, ByVal id As Integer, ByVal hrly As Boolean)
        Dim c As Short
        grid.Cols = 10
        grid.Rows = 2
        grid.FixedRows = 1
        If hrly = True Then
            grid.FormatString = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
        Else
            grid.FormatString = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor/unts|Total Tax"
        End If
        open_lines(table, id)
        inta = 2
        Do Until edrs.EOF
            grid.AddItem(CStr(edrs.Fields(0).Value))
            For c = 1 To 9
                If Not IsDBNull(edrs.Fields(c + 2).Value) Then
                    grid.set_TextMatrix(inta, c, CStr(edrs.Fields(c + 2).Value))
                ElseIf c >= 4 And c <= 8 Then
                    grid.set_TextMatrix(inta, c, "0")
                Else
                    grid.set_TextMatrix(inta, c, " ")
                End If
            Next
            inta = inta + 1
            edrs.MoveNext()
        Loop
        close_EstimateDetail()
    End Sub

    ''' <summary>
    ''' Works out the line edrs is on, as recalculate_EstDetailTotals does for a section, with the
    ''' given labor mode and rate, shows it on its grid row and saves it. A line with no quantity is
    ''' left as it is.
    ''' </summary>
    Friend Shared Sub recalc_line(ByVal grid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByVal hrly As Boolean, ByVal rate As String)
        Dim labortotal As Double
        If IsDBNull(edrs.Fields(3).Value) Then Exit Sub
        edrs.Fields(9).Value = edrs.Fields(3).Value * edrs.Fields(6).Value
        edrs.Fields(10).Value = edrs.Fields(3).Value * edrs.Fields(7).Value
        labortotal = edrs.Fields(10).Value
        If hrly = False Then labortotal = labortotal * CDbl(rate)
        edrs.Fields(11).Value = edrs.Fields(9).Value * edrs.Fields(8).Value / 100
        If TaxCode = "TML" Then edrs.Fields(11).Value = edrs.Fields(11).Value + labortotal * edrs.Fields(8).Value / 100
        grid.set_TextMatrix(edrs.Fields(0).Value + 1, 7, edrs.Fields(9).Value)
        grid.set_TextMatrix(edrs.Fields(0).Value + 1, 8, edrs.Fields(10).Value)
        grid.set_TextMatrix(edrs.Fields(0).Value + 1, 9, edrs.Fields(11).Value)
        edrs.Update()
    End Sub

    ''' <summary>
    ''' Puts text into column c (1 to 6: quantity, description, unit, price, labor, tax %) of grid
    ''' row row and into field c + 2 of that line, then works the line out again. Description and
    ''' unit are text; the others are numbers, a blank quantity Null and another blank 0.
    ''' </summary>
    Friend Shared Sub edit_line(ByVal grid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByVal row As Integer, ByVal c As Integer, ByVal text As String, ByVal table As String, ByVal id As Integer, ByVal hrly As Boolean, ByVal rate As String)
        open_lines(table, id)
        Do Until edrs.EOF
            If edrs.Fields(0).Value = row - 1 Then
                stra = Trim(text)
                If c = 2 Or c = 3 Then
                    If stra = "" Then edrs.Fields(c + 2).Value = System.DBNull.Value Else edrs.Fields(c + 2).Value = stra
                ElseIf IsNumeric(stra) Then
                    edrs.Fields(c + 2).Value = CDbl(stra)
                ElseIf c = 1 Then
                    edrs.Fields(c + 2).Value = System.DBNull.Value
                Else
                    edrs.Fields(c + 2).Value = 0
                End If
                edrs.Update()
                grid.set_TextMatrix(row, c, text)
                recalc_line(grid, hrly, rate)
                Exit Do
            End If
            edrs.MoveNext()
        Loop
        close_EstimateDetail()
    End Sub

    ''' <summary>
    ''' Copy Row: columns 1 to 9 of the current line go to the clipboard, tab-separated.
    ''' </summary>
    Friend Shared Sub copy_line(ByVal grid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid)
        If grid.Row < 2 Then Exit Sub
        grid.Col = 1
        grid.ColSel = 9
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(grid.Clip)
    End Sub

    ''' <summary>
    ''' Paste Row: the line Copy or Cut put on the clipboard goes over the current line (its columns
    ''' 1 to 6; the totals are worked out again).
    ''' </summary>
    Friend Shared Sub paste_line(ByVal grid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByVal table As String, ByVal id As Integer, ByVal hrly As Boolean, ByVal rate As String)
        Dim cells() As String
        Dim c As Short
        If grid.Row < 2 Or Not My.Computer.Clipboard.ContainsText Then Exit Sub
        cells = Split(Replace(Replace(My.Computer.Clipboard.GetText, vbCr, ""), vbLf, ""), vbTab)
        If UBound(cells) < 5 Then Exit Sub
        For c = 1 To 6
            edit_line(grid, grid.Row, c, cells(c - 1), table, id, hrly, rate)
        Next
    End Sub

    Friend Shared Sub select_all(ByVal grid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid)
        grid.Row = 1
        grid.Col = 1
        grid.RowSel = grid.Rows - 1
        grid.ColSel = grid.Cols - 1
    End Sub

    ''' <summary>
    ''' Delete Row(s), and Cut (cutvar): after Yes, the lines of the selected rows go and the others
    ''' are numbered again from 1. True when lines went, so the caller fills its grid again.
    ''' </summary>
    Friend Shared Function delete_lines(ByVal grid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByVal table As String, ByVal id As Integer) As Boolean
        Dim first, last As Integer
        first = Math.Min(grid.Row, grid.RowSel)
        last = Math.Max(grid.Row, grid.RowSel)
        If cutvar = True Then
            stra = "Cut Row " & CStr(first - 1)
        ElseIf first = last Then
            stra = "Delete Row " & CStr(first - 1)
        Else
            stra = "Delete Rows " & CStr(first - 1) & " Thru " & CStr(last - 1)
        End If
        cutvar = False
        If first < 2 Then Return False
        If MsgBox(stra & vbCr & vbCr & "Are You Sure?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False
        open_lines(table, id)
        d = 1
        Do Until edrs.EOF
            If edrs.Fields(0).Value >= first - 1 And edrs.Fields(0).Value <= last - 1 Then
                edrs.Delete()
            Else
                edrs.Fields(0).Value = d
                d = d + 1
            End If
            edrs.MoveNext()
        Loop
        close_EstimateDetail()
        Return True
    End Function

    ''' <summary>
    ''' Insert Row: after Yes, a blank line (amounts 0) before the current line, or after the last
    ''' one when row 1 or the last row is current; the lines after it move down one. True when a
    ''' line was added, so the caller fills its grid again.
    ''' </summary>
    Friend Shared Function insert_line(ByVal grid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByVal table As String, ByVal id As Integer) As Boolean
        Dim row As Integer
        Dim c As Short
        row = grid.Row
        If row < 1 Then Return False
        If row < 2 Or row = grid.Rows - 1 Then
            row = grid.Rows
            stra = "Insert Row?"
        Else
            stra = "Insert Row Before Row " & CStr(row - 1) & " ?"
        End If
        If MsgBox(stra, MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False
        open_lines(table, id)
        Do Until edrs.EOF
            If edrs.Fields(0).Value >= row - 1 Then edrs.Fields(0).Value = edrs.Fields(0).Value + 1
            edrs.MoveNext()
        Loop
        edrs.AddNew()
        edrs.Fields(0).Value = row - 1
        For c = 6 To 11
            edrs.Fields(c).Value = 0
        Next
        edrs.Fields(17).Value = id
        edrs.Update()
        close_EstimateDetail()
        Return True
    End Function

    ''' <summary>
    ''' Return To Estimate of a section or assembly: its lines' totals (fields 9 to 11; in time mode
    ''' the labor units priced at rate) go to fields 2 to 5 of its info row, open in info (closed
    ''' here), and its line in the estimate (the EstimateDetail line named like the info row, made
    ''' as line SourceRowVariable if there is none) becomes those totals: price the materials, labor
    ''' in the estimate's terms (money in hourly mode; in time mode units at its own rate when it is
    ''' in time mode too, else at labor_rate), tax % the tax over the materials, quantity 1 unless
    ''' it was given. The line is shown in the estimate window it came from: returnflag 2 is the
    ''' take-off window (as its Insert Assembly sets it), any other value the view/edit window.
    ''' </summary>
    Friend Shared Sub carry_totals(ByVal info As ADODB.Recordset, ByVal table As String, ByVal id As Integer, ByVal hrly As Boolean, ByVal rate As String)
        Dim totmat, totlab, tottax As Double
        Dim grid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
        Dim c As Short
        Dim name As String = info.Fields(0).Value
        open_lines(table, id)
        Do Until edrs.EOF
            If Not IsDBNull(edrs.Fields(9).Value) Then totmat = totmat + edrs.Fields(9).Value
            If Not IsDBNull(edrs.Fields(10).Value) Then totlab = totlab + edrs.Fields(10).Value
            If Not IsDBNull(edrs.Fields(11).Value) Then tottax = tottax + edrs.Fields(11).Value
            edrs.MoveNext()
        Loop
        If hrly = False Then totlab = totlab * CDbl(rate)
        info.Fields(2).Value = totmat
        info.Fields(3).Value = totlab
        info.Fields(4).Value = tottax
        info.Fields(5).Value = totlab
        info.Update()
        info.Close()
        open_key(edrs, eddbconn, "select * from [EstimateDetail] where [job id] = ? and Description = ?", jobidnumber, name)
        If edrs.BOF Then
            edrs.AddNew()
            edrs.Fields(0).Value = SourceRowVariable
            edrs.Fields(4).Value = name
            edrs.Fields(17).Value = jobidnumber
        End If
        If IsDBNull(edrs.Fields(3).Value) Then edrs.Fields(3).Value = 1
        edrs.Fields(6).Value = totmat
        If hrlyrate = True Then
            edrs.Fields(7).Value = totlab
        ElseIf hrly = False Then
            edrs.Fields(7).Value = totlab / CDbl(rate)
        Else
            edrs.Fields(7).Value = totlab / CDbl(labor_rate)
        End If
        If totmat = 0 Then edrs.Fields(8).Value = 0 Else edrs.Fields(8).Value = tottax * 100 / totmat
        edrs.Fields(9).Value = edrs.Fields(3).Value * totmat
        edrs.Fields(10).Value = edrs.Fields(3).Value * edrs.Fields(7).Value
        edrs.Fields(11).Value = edrs.Fields(3).Value * tottax
        edrs.Update()
        If returnflag = 2 Then grid = EstmateTakeOffForm.MSHFlexGrid2 Else grid = EstimateViewEditForm2.MSHFlexGrid2
        If edrs.Fields(0).Value + 1 >= grid.Rows Then grid.AddItem(CStr(edrs.Fields(0).Value))
        For c = 1 To 9
            grid.set_TextMatrix(edrs.Fields(0).Value + 1, c, edrs.Fields(c + 2).Value & "")
        Next
        close_EstimateDetail()
        If returnflag = 2 Then EstmateTakeOffForm.recaculate_flexgridTotals() Else EstimateViewEditForm2.recaculate_flexgridTotals()
    End Sub

    ''' <summary>
    ''' Add Section of the estimate windows: a SectionInfo row "SEC: name" of the job with the
    ''' estimate's labor mode and rate (a name the job has already gets "-#2", "-#3" ... as inserted
    ''' assemblies do), its estimate line (quantity 1, amounts 0) at the end of grid, and the section
    ''' shown in this window.
    ''' </summary>
    Friend Shared Sub add_section(ByVal grid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByVal name As String)
        Dim secname As String
        Dim c As Short
        secname = "SEC: " & name
        a = 2
        Do
            open_key(airs, aidbconn, "select * from SectionInfo where Name = ? and jobid = ?", secname, jobidnumber)
            If airs.BOF Then Exit Do
            secname = "SEC: " & name & "-#" & CStr(a)
            a = a + 1
        Loop
        airs.AddNew()
        airs.Fields(0).Value = secname
        airs.Fields(7).Value = jobidnumber
        If hrlyrate = True Then airs.Fields(9).Value = "hrly" Else airs.Fields(9).Value = "time"
        If hrlyrate = False Then airs.Fields(10).Value = labor_rate
        airs.Update()
        SecDetailId = airs.Fields(8).Value
        airs.Close()
        aidbconn.Close()
        open_key(edrs, eddbconn, "select * from [EstimateDetail] where [job id] = ? and Description = ?", jobidnumber, secname)
        edrs.AddNew()
        edrs.Fields(0).Value = grid.Rows - 1
        edrs.Fields(3).Value = 1
        edrs.Fields(4).Value = secname
        For c = 6 To 11
            edrs.Fields(c).Value = 0
        Next
        edrs.Fields(17).Value = jobidnumber
        edrs.Update()
        close_EstimateDetail()
        grid.AddItem(CStr(grid.Rows - 1))
        grid.set_TextMatrix(grid.Rows - 1, 1, "1")
        grid.set_TextMatrix(grid.Rows - 1, 2, secname)
        For c = 4 To 9
            grid.set_TextMatrix(grid.Rows - 1, c, "0")
        Next
        If EstSecForm.Visible = True Then EstSecForm.Close()
        EstSecForm.Show()
    End Sub
End Class
