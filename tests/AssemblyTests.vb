Imports System.Reflection
Imports Estimating_Lite

''' <summary>
''' Estimating > Assemblys: New Assembly (AssemblyForm with the TV2Assemblys picker), Edit Assembly
''' (AsemblyEditForm with TV2Assembly2) and their Assembly Report.
''' </summary>
<Collection("UI")>
Public Class AssemblyTests

    ''' <summary>
    ''' Box has markup 50, so its resale price is 2 × 1.5 = 3, the price a new assembly takes for
    ''' it; Wire's markup is NULL, so it stays at 0.25. Both items sit in section 1 "Boxes", the
    ''' picker's first category.
    ''' </summary>
    Private Const Items As String = "INSERT INTO items (Tag, Description, Unit, Matcost, Labrate, Tax, SectionNumber, SectionName, Markup) VALUES " &
        "(1, 'Box', 'EA', 2, 0.5, 10, 1, 'Boxes', 50), (2, 'Wire', 'FT', 0.25, 0.1, 10, 1, 'Boxes', NULL)"
    ' Assembly 1 "Outlet" with the lines Box and Plate, assembly 2 "Switch" with one line.
    Private Const Stored As String = "INSERT INTO AssemblyInfo (Name, Description, Notes, LaborMode) VALUES ('Outlet', 'Duplex outlet', 'wall box', 'hrly'), ('Switch', 'Single pole', 'by the door', 'hrly');" &
        "INSERT INTO AssemblyDetail (Tag, Qty, Description, Unit, Matcost, Labrate, Tax, Totmat, Totlab, Tottax, [job id]) VALUES " &
        "(1, 1, 'Box', 'EA', 3, 0.5, 10, 3, 0.5, 0.3, 1), (2, 2, 'Plate', 'EA', 1, 0.1, 10, 2, 0.2, 0.2, 1), (1, 1, 'Toggle', 'EA', 4, 0.3, 10, 4, 0.3, 0.4, 2)"

    ''' <summary>Runs a form's event handler, for the gestures that have no PerformClick.</summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal handler As String, ByVal ParamArray args() As Object)
        ' GetMethod finds the handler by name whatever its access. A missing name gives Nothing
        ' and so a NullReferenceException, and an overloaded name an AmbiguousMatchException; args
        ' must match the handler's parameters in count and type.
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    ''' <summary>The program's forms, with the main window shown; one hidden by an earlier test loads
    ''' again, so the paths follow this test's data folder.</summary>
    Private Shared Function Forms() As Global.Estimating_Lite.My.MyProject.MyForms
        If Not Global.Estimating_Lite.My.MyProject.Forms.ZalveNex.Visible Then ShowMain()
        Return Global.Estimating_Lite.My.MyProject.Forms
    End Function

    ''' <summary>Double-clicks grid cell (row, col) and types text and Enter into the cell editor.</summary>
    Private Shared Sub EditCell(ByVal form As Form, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        ' Find also searches nested controls; index 0 throws if the form has no control of that
        ' name, so this helper only suits forms that have this grid and editor.
        Dim grid = CType(form.Controls.Find("MSHFlexGrid2", True)(0), AxMSHierarchicalFlexGridLib.AxMSHFlexGrid)
        Dim editor = form.Controls.Find("CellEditor", True)(0)
        ' Row and Col pick the cell the double-click handler opens. Rows 0 and 1 are the header
        ' and the blank row, so an assembly's first line is row 2, and column 1 holds the
        ' quantity.
        grid.Row = row
        grid.Col = col
        Raise(form, "MSHFlexGrid2_DblClick", grid, EventArgs.Empty)
        editor.Text = text
        ' Character 13 is Enter, which commits the typed text to the cell as pressing Enter in the
        ' editor would.
        Raise(form, "CellEditor_KeyPress", editor, New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>Opens the picker's first category, then clicks and double-clicks the named parts.</summary>
    Private Shared Sub AddParts(ByVal picker As Form, ByVal ParamArray names() As String)
        Dim tree = CType(picker.Controls.Find("TreeView1", True)(0), TreeView)
        ' Only the first category under the first root node is searched, so the parts must be in
        ' it; names not found there are skipped without failing.
        tree.Nodes(0).Nodes(0).Expand()
        For Each part As TreeNode In tree.Nodes(0).Nodes(0).Nodes
            If Not names.Contains(part.Text) Then Continue For
            ' The click selects the node and the double-click adds the selected part, so parts are
            ' added in tree order, not in the order of names.
            Raise(picker, "TreeView1_NodeClick", tree, New TreeNodeMouseClickEventArgs(part, MouseButtons.Left, 1, 0, 0))
            Raise(picker, "TreeView1_DoubleClick", tree, EventArgs.Empty)
        Next
    End Sub

    Private Shared Function Lines(ByVal dir As String, ByVal id As Integer) As String
        ' Each line becomes Tag:Description:Qty:Matcost:Totmat, with '-' for a null Qty or Totmat,
        ' and the lines are joined by spaces in Tag order; Outlet as stored gives "1:Box:1:3:3
        ' 2:Plate:2:1:2".
        Return Scalar(dir & "estimate.mdb", "select group_concat(Tag || ':' || Description || ':' || ifnull(Qty, '-') || ':' || Matcost || ':' || ifnull(Totmat, '-'), ' ') from (select * from AssemblyDetail where [job id] = ? order by Tag)", id)
    End Function

    <Fact>
    Public Sub NewAssemblyWithTwoMaterialsIsStoredWithItsLinesAndNotes()
        Dim dir = NewDataFolder()
        RunSql(dir & "Default.est", Items)
        Try
            OnUi(Sub()
                     Forms().ZalveNex.mnuNewAssembly.PerformClick()
                     Dim f = Forms().AssemblyForm
                     ' Materials cannot be picked until the name is accepted with Enter.
                     Assert.False(f.MaterialsSelectionButton.Enabled)
                     f.AssemblyName.Text = "Panel"
                     Raise(f, "AssemblyName_KeyPress", f.AssemblyName, New KeyPressEventArgs(ChrW(13)))
                     Assert.True(f.MaterialsSelectionButton.Enabled)
                     f.MaterialsSelectionButton.PerformClick()
                     AddParts(Forms().TV2Assemblys, "Box", "Wire")
                     Forms().TV2Assemblys.Command1.PerformClick()
                     ' Row 2 is Box and row 3 is Wire, in the order the picker added them.
                     EditCell(f, 2, 1, "3")
                     EditCell(f, 3, 1, "10")
                     ' Box gives 3 × 3 = 9 material, 3 × 0.5 = 1.5 labor and 10% tax 0.9; Wire
                     ' gives 10 × 0.25 = 2.5, 10 × 0.1 = 1 and tax 0.25. The sum is 15.15.
                     Assert.Equal(FormatCurrency(9 + 2.5 + 1.5 + 1 + 0.9 + 0.25, 2), f.txtTotal.Text)
                     f.Notes.Text = "for the kitchen"
                     ' Setting Text does not move the focus, so the Leave handler is run directly.
                     Raise(f, "Notes_Leave", f.Notes, EventArgs.Empty)
                     f.mnuupdatecost.PerformClick()
                     f.mnuExit.PerformClick()
                     Assert.True(f.IsDisposed)
                 End Sub)
            ' estimate.mdb held no assembly before, so the new one gets AssemblyId 1.
            Assert.Equal("1:Panel:for the kitchen:hrly", Scalar(dir & "estimate.mdb", "select AssemblyId || ':' || Name || ':' || Notes || ':' || LaborMode from AssemblyInfo"))
            ' Box is added at its resale price (2 + 50%), then Update Prices > Cost sets its cost.
            Assert.Equal("1:Box:3:2:6 2:Wire:10:0.25:2.5", Lines(dir, 1))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub EditAssemblyLoadsTheLinesAndStoresTheEdits()
        Dim dir = NewDataFolder()
        RunSql(dir & "Default.est", Items)
        RunSql(dir & "estimate.mdb", Stored)
        Try
            OnUi(Sub()
                     Forms().ZalveNex.mnuEditAssembly.PerformClick()
                     Dim f = Forms().AsemblyEditForm
                     ' The name list holds the stored assemblies in stored order; choosing one
                     ' loads its notes, lines and totals.
                     Assert.Equal({"Outlet", "Switch"}, f.AssemblyName.Items.Cast(Of String)().ToArray())
                     f.AssemblyName.SelectedItem = "Outlet"
                     Assert.Equal("wall box", f.Notes.Text)
                     Assert.Equal("Plate", f.MSHFlexGrid2.get_TextMatrix(3, 2))
                     ' Outlet's stored totals are material 3 + 2 = 5, labor 0.5 + 0.2 = 0.7 and
                     ' tax 0.3 + 0.2 = 0.5, which is 6.20 in all.
                     Assert.Equal(FormatCurrency(5 + 0.7 + 0.5, 2), f.txtTotal.Text)
                     ' Wire comes from the picker as line 3; 10 of it are entered.
                     f.MaterialsSelectionButton.PerformClick()
                     AddParts(Forms().TV2Assembly2, "Wire")
                     Forms().TV2Assembly2.Command1.PerformClick()
                     ' The five rows are the header, the blank row, Box, Plate and the new Wire,
                     ' so Wire's quantity is at row 4.
                     Assert.Equal(5, f.MSHFlexGrid2.Rows)
                     EditCell(f, 4, 1, "10")
                     ' A mouse-up on the grid enables the Edit menu, which the cut, insert, paste
                     ' and delete below rely on.
                     Raise(f, "MSHFlexGrid2_MouseUpEvent", f.MSHFlexGrid2, New AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_MouseUpEvent(1, 0, 0, 0))
                     Assert.True(f.EditMenu.Enabled)
                     ' Cut Box, insert a line after the last one and paste Box there, delete Plate.
                     f.MSHFlexGrid2.Row = 2
                     ' Each confirmation is answered ahead of the click that asks for it.
                     Answer("Yes")
                     f.EditCut.PerformClick()
                     ' After the cut, Plate is row 2 and Wire row 3. The line inserted after Wire
                     ' becomes row 4, where Box is pasted.
                     f.MSHFlexGrid2.Row = 3
                     Answer("Yes")
                     f.ToolStripMenuItem5.PerformClick()
                     f.MSHFlexGrid2.Row = 4
                     f.ToolStripMenuItem3.PerformClick()
                     f.MSHFlexGrid2.Row = 2
                     Answer("Yes")
                     f.EditDelete.PerformClick()
                     ' With Plate deleted, Wire is row 2 and Box is row 3.
                     Assert.Equal("Box", f.MSHFlexGrid2.get_TextMatrix(3, 2))
                     f.EditExit.PerformClick()
                 End Sub)
            ' Outlet is stored as Wire and then Box, renumbered 1 and 2; Switch's line is
            ' untouched.
            Assert.Equal("1:Wire:10:0.25:2.5 2:Box:1:3:3", Lines(dir, 1))
            Assert.Equal("1:Toggle:1:4:4", Lines(dir, 2))
            ' Deleting the last line leaves the header, the blank row and no total; updated prices
            ' then find no line to change.
            OnUi(Sub()
                     Forms().ZalveNex.mnuEditAssembly.PerformClick()
                     Dim f = Forms().AsemblyEditForm
                     f.AssemblyName.SelectedItem = "Switch"
                     f.MSHFlexGrid2.Row = 2
                     Answer("Yes")
                     f.EditDelete.PerformClick()
                     ' Only the header and the blank row remain, and the header text survives the
                     ' delete.
                     Assert.Equal(2, f.MSHFlexGrid2.Rows)
                     Assert.Equal("Description", f.MSHFlexGrid2.get_TextMatrix(0, 2))
                     Assert.Equal(FormatCurrency(0, 2), f.txtTotal.Text)
                     f.mnuUpdateCost.PerformClick()
                     f.mnuUpdateResale.PerformClick()
                 End Sub)
            ' Switch's deleted line stays gone from the store, and the price updates put no line
            ' back.
            Assert.Equal(0L, Scalar(dir & "estimate.mdb", "select count(*) from AssemblyDetail where [job id] = 2"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub DeleteAssemblyRemovesTheChosenAssemblyAndItsLinesOnceConfirmed()
        Dim dir = NewDataFolder()
        RunSql(dir & "estimate.mdb", Stored)
        Try
            OnUi(Sub()
                     Forms().ZalveNex.mnuEditAssembly.PerformClick()
                     Dim f = Forms().AsemblyEditForm
                     ' With nothing chosen there is nothing to delete.
                     Assert.False(f.ToolStripMenuItem7.Enabled)
                     Raise(f, "ToolStripMenuItem7_Click", f.ToolStripMenuItem7, EventArgs.Empty)
                     ' Answering No keeps it, and another pick still loads.
                     f.AssemblyName.SelectedItem = "Switch"
                     ' Answering No keeps Switch both in the list and in the store.
                     Answer("No")
                     f.ToolStripMenuItem7.PerformClick()
                     f.AssemblyName.SelectedItem = "Outlet"
                     Assert.Equal("wall box", f.Notes.Text)
                     Answer("Yes")
                     f.ToolStripMenuItem7.PerformClick()
                     ' Yes removes Outlet from the list and clears the notes box.
                     Assert.Equal({"Switch"}, f.AssemblyName.Items.Cast(Of String)().ToArray())
                     Assert.Equal("", f.Notes.Text)
                 End Sub)
            Assert.Equal("Switch", Scalar(dir & "estimate.mdb", "select group_concat(Name) from AssemblyInfo"))
            Assert.Equal("1:Toggle:1:4:4", Lines(dir, 2))
            ' Only Toggle is left, so Outlet's two lines were deleted along with it.
            Assert.Equal(1L, Scalar(dir & "estimate.mdb", "select count(*) from AssemblyDetail"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub AssemblyReportOpensTheCountrysReportFromBothWindows()
        Dim dir = NewDataFolder()
        ' CountryCode 'UK' makes both windows open the Form7UK report.
        RunSql(dir & "estimate.mdb", Stored & ";UPDATE CompanyInfo SET CountryCode = 'UK'")
        Try
            OnUi(Sub()
                     Forms().ZalveNex.mnuNewAssembly.PerformClick()
                     Dim f = Forms().AssemblyForm
                     f.AssemblyName.Text = "Panel"
                     Raise(f, "AssemblyName_KeyPress", f.AssemblyName, New KeyPressEventArgs(ChrW(13)))
                     f.mnuAssemblyReport.PerformClick()
                     Assert.True(Forms().Form7UK.Visible)
                     Forms().Form7UK.Close()
                     Forms().ZalveNex.mnuEditAssembly.PerformClick()
                     Forms().AsemblyEditForm.AssemblyName.SelectedItem = "Outlet"
                     ' The job number is zeroed, so the edit window's report is checked without
                     ' the number the new-assembly window left behind.
                     Module1.jobidnumber = 0
                     Forms().AsemblyEditForm.mnuAssemblyReport.PerformClick()
                     Assert.True(Forms().Form7UK.Visible)
                     Dim lines = Forms().Form7UK.ReportData.DataTable1
                     ' There is one report row per line of Outlet, each carrying the assembly's
                     ' description; ASMTotalMaterial is the assembly's material total, 3 + 2 = 5.
                     Assert.Equal({"Box", "Plate"}, lines.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Desc1"))).ToArray())
                     Assert.Equal("Duplex outlet", lines(0)("Description"))
                     Assert.Equal(5D, lines(1)("ASMTotalMaterial"))
                 End Sub)
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>The picker of a second New Assembly opens its category, though the first picker's tree is gone.</summary>
    <Fact>
    Public Sub TheSecondNewAssemblysPickerOpensItsCategory()
        Dim dir = NewDataFolder()
        RunSql(dir & "Default.est", Items)
        Try
            OnUi(Sub()
                     For Each name In {"Panel", "Feed"}
                         ' My.Forms gives a new AssemblyForm and TV2Assemblys once the earlier
                         ' ones are disposed, so the second pass runs on fresh windows.
                         Forms().ZalveNex.mnuNewAssembly.PerformClick()
                         Dim f = Forms().AssemblyForm
                         f.AssemblyName.Text = name
                         Raise(f, "AssemblyName_KeyPress", f.AssemblyName, New KeyPressEventArgs(ChrW(13)))
                         f.MaterialsSelectionButton.PerformClick()
                         AddParts(Forms().TV2Assemblys, "Box")
                         ' No Command1 is pressed, yet one Box line is stored for each assembly,
                         ' as the count below checks.
                         f.mnuExit.PerformClick()
                     Next
                 End Sub)
            Assert.Equal(2L, Scalar(dir & "estimate.mdb", "select count(*) from AssemblyDetail where Description = 'Box'"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub NewAssemblyRefusesABlankOrAStoredName()
        Dim dir = NewDataFolder()
        RunSql(dir & "estimate.mdb", Stored)
        Try
            OnUi(Sub()
                     Forms().ZalveNex.mnuNewAssembly.PerformClick()
                     Dim f = Forms().AssemblyForm
                     ' A name made only of spaces counts as blank and leaves the button disabled
                     ' without a message.
                     f.AssemblyName.Text = "  "
                     Raise(f, "AssemblyName_KeyPress", f.AssemblyName, New KeyPressEventArgs(ChrW(13)))
                     Assert.False(f.MaterialsSelectionButton.Enabled)
                     f.AssemblyName.Text = "Switch"
                     ' The stored name "Switch" brings a message, answered OK here, and the form
                     ' gets no id.
                     Answer("OK")
                     Raise(f, "AssemblyName_KeyPress", f.AssemblyName, New KeyPressEventArgs(ChrW(13)))
                     Assert.False(f.MaterialsSelectionButton.Enabled)
                     Assert.Equal("", f.IdNumber.Text)
                 End Sub)
            Assert.Equal(2L, Scalar(dir & "estimate.mdb", "select count(*) from AssemblyInfo"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub PeriodsOfTimeAndUpdatedPricesAreStoredForTheAssembly()
        Dim dir = NewDataFolder()
        RunSql(dir & "Default.est", Items)
        RunSql(dir & "estimate.mdb", Stored)
        ' Emptied before the run, so the rate comes from the Form2 prompt below rather than from
        ' an earlier test.
        Module1.asm_labor_rate = ""
        Try
            OnUi(Sub()
                     Forms().ZalveNex.mnuEditAssembly.PerformClick()
                     Dim f = Forms().AsemblyEditForm
                     f.AssemblyName.SelectedItem = "Outlet"
                     ' Form2 asks for the rate (50.00); the labor units are priced at it.
                     Answer("OK")
                     f.mnul2.PerformClick()
                     ' Labor units of 0.5 + 0.2 = 0.7 at 50.00 give 35.00.
                     Assert.Equal(FormatCurrency((0.5 + 0.2) * 50, 2), f.TotalLabor.Text)
                     ' Box is in the data source at cost 2, markup 50%; Plate is not.
                     f.mnuUpdateCost.PerformClick()
                     ' Update Cost takes Box's cost of 2 from Default.est, so its Totmat becomes 1
                     ' × 2 = 2; Plate is not in the data source and stays at 1.
                     Assert.Equal("1:Box:1:2:2 2:Plate:2:1:2", Lines(dir, 1))
                     f.mnuUpdateResale.PerformClick()
                 End Sub)
            ' Update Resale then prices Box at 2 × 1.5 = 3.
            Assert.Equal("1:Box:1:3:3 2:Plate:2:1:2", Lines(dir, 1))
            ' Periods of time stores LaborMode 'time' together with the rate of 50.
            Assert.Equal("time:50", Scalar(dir & "estimate.mdb", "select LaborMode || ':' || LaborRate from AssemblyInfo where AssemblyId = 1"))
        Finally
            CloseAll()
        End Try
    End Sub

End Class
