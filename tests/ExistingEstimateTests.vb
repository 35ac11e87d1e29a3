Imports Estimating_Lite

''' <summary>
''' Estimating > Existing Estimate: the view/edit window and its materials picker, driven as a
''' user does from the main window, on estimate 636 of customer Acme made beforehand.
''' </summary>
<Collection("UI")>
Public Class ExistingEstimateTests

    ''' <summary>
    ''' Path of the estimate database; each test sets it through MakeEstimate before anything else,
    ''' and RunSql, Db and the final checks all read from it.
    ''' </summary>
    Private dbfile As String

    ''' <summary>Estimate 636 of Acme: Wire (2 x 1.50, labor 0.50, tax 10%) and Box (1 x 4, 2, 10%).</summary>
    Private Sub MakeEstimate()
        ' The folder string is joined straight onto the file names, so it is expected to end with
        ' a path separator; the materials data source Default.est sits beside the estimate
        ' database in the same folder.
        Dim dir = NewDataFolder()
        dbfile = dir & "estimate.mdb"
        ' The detail rows carry precomputed totals: Wire is 2 x 1.50 = 3 material, 2 x 0.50 = 1
        ' labor and 10% of 3 = 0.3 tax, so 4.3 in all. Box is 4 + 2 + 0.4 = 6.4. Together they
        ' make the 10.7 the tests expect. The rows belong to job 636 through [job id], and every
        ' check reads EstimateInfo by [JobID#] = 636.
        RunSql(dbfile, "INSERT INTO CustomerInfo (CustomerName) VALUES ('Acme'), ('Nobody');" &
               "INSERT INTO EstimateInfo (CustomerName, [Date], [JobName-Location], JobDescription, DataSourceId, EstTotal, l1) VALUES ('Acme', '2024-05-01', 'Shop', 'Rewire', 1, 0, 'hrly');" &
               "INSERT INTO EstimateDetail (Tag, Qty, Description, Unit, Matcost, Labrate, Tax, Totmat, Totlab, Tottax, [job id]) VALUES (1, 2, 'Wire', 'ft', 1.5, 0.5, 10, 3, 1, 0.3, 636), (2, 1, 'Box', 'ea', 4, 2, 10, 4, 2, 0.4, 636);")
        ' Breaker (cost 10, markup 20) and Wire (cost 2, markup 50) share the category Panels,
        ' which gives the materials tree a root, one category and these parts.
        RunSql(dir & "Default.est", "INSERT INTO items (Tag, Mfr, Catalogno, Description, Unit, Matcost, Labrate, Tax, SectionNumber, SectionName, Markup) VALUES (1, 'GE', 'B20', 'Breaker', 'ea', 10, 1, 5, 1, 'Panels', 20), (2, 'SW', 'W12', 'Wire', 'ft', 2, 0.25, 10, 1, 'Panels', 50);")
    End Sub

    ''' <summary>Lines 3 "ASM: Panel" and 4 "SEC: Kitchen" with their info rows (labor 80 and 40) and an assembly detail row.</summary>
    Private Sub AddAssemblyAndSection()
        ' The EstAssemblyDetail row's [job id] of 1 refers to EstAsmInfo's ID#, as the join in the
        ' copy test shows, not to the estimate. The two new detail lines take tags 3 and 4, so
        ' they land on grid rows 4 and 5.
        RunSql(dbfile, "INSERT INTO EstAsmInfo (Name, LaborTotal, jobid, LaborMode) VALUES ('ASM: Panel', 80, 636, 'hrly');" &
               "INSERT INTO SectionInfo (Name, LaborTotal, jobid, LaborMode) VALUES ('SEC: Kitchen', 40, 636, 'hrly');" &
               "INSERT INTO EstAssemblyDetail (Tag, Qty, Description, [job id]) VALUES (1, 1, 'Breaker', 1);" &
               "INSERT INTO EstimateDetail (Tag, Qty, Description, Matcost, Labrate, Tax, Totmat, Totlab, Tottax, [job id]) VALUES (3, 1, 'ASM: Panel', 100, 80, 0, 100, 80, 0, 636), (4, 1, 'SEC: Kitchen', 50, 40, 0, 50, 40, 0, 636);")
    End Sub

    ''' <summary>Existing Estimate from the main window, then the customer and its first estimate.</summary>
    Private Function OpenEstimate(Optional ByVal customer As String = "Acme") As EstimateViewEditForm2
        ' Clicking the main window's Existing Estimate control is what shows the view/edit form,
        ' whose default instance is then fetched.
        ShowMain()._ExistingEstimateControl_3.PerformClick()
        Dim f = Global.Estimating_Lite.My.MyProject.Forms.EstimateViewEditForm2
        ' Choosing the customer fills List1 with its estimates, and choosing index 0 loads that
        ' estimate's fields and grid. The order matters because List1 is empty until a customer is
        ' chosen.
        f.CustomerName.SelectedIndex = f.CustomerName.FindStringExact(customer)
        f.List1.SelectedIndex = 0
        Return f
    End Function

    Private Function Db(ByVal sql As String) As Object
        ' Returns the single value of a query against the estimate database, for checks made after
        ' the UI has written its changes.
        Return Scalar(dbfile, sql)
    End Function

    ''' <summary>Raises a control event that has no PerformClick (double-click, key press).</summary>
    Private Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        ' The On* event raisers are protected, so NonPublic is needed to find them, and the event
        ' args object is passed as the one argument.
        c.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(c, New Object() {e})
    End Sub

    <Fact>
    Public Sub ChoosingAnEstimateShowsItsLinesAndTotalsAndKeepsJobFieldEdits()
        MakeEstimate()
        Try
            OnUi(Sub()
                     Dim f = OpenEstimate()
                     Assert.True(f.Visible)
                     ' Each List1 entry is the job id, padded with spaces, followed by the date in
                     ' the current culture's short form, which is why CStr of a date literal is
                     ' used rather than fixed text.
                     Assert.Equal("636          " & CStr(#5/1/2024#), f.List1.Items(0))
                     Assert.Equal("Shop", f.JobName.Text)
                     Assert.Equal("Rewire", f.JobDescription.Text)
                     ' The grid has two rows above the lines, so Wire sits on row 2, Box on row 3,
                     ' and column 2 holds the description.
                     Assert.Equal(4, f.MSHFlexGrid2.Rows)
                     Assert.Equal("Box", f.MSHFlexGrid2.get_TextMatrix(3, 2))
                     Assert.Equal(FormatCurrency(10.7, 2), f.txtTotal.Text)
                     f.JobName.Text = "Shop 2"
                     ' Setting Text does not move focus, so LostFocus is raised by hand; the job
                     ' name is written to the database on leaving the field, as the check after
                     ' the UI block shows.
                     Raise(f.JobName, "OnLostFocus", EventArgs.Empty)
                     f.Exit_Renamed.PerformClick()
                     Assert.False(f.Visible)
                 End Sub)
            ' These checks run after the form has closed, confirming both the edited job name and
            ' the 10.7 total reached EstimateInfo.
            Assert.Equal("Shop 2", Db("SELECT [JobName-Location] FROM EstimateInfo WHERE [JobID#] = 636"))
            Assert.Equal(10.7, CDbl(Db("SELECT EstTotal FROM EstimateInfo WHERE [JobID#] = 636")), 6)
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' A click in the grid turns the Edit menu on again, a second Enter in a row leaves the job name,
    ''' opening Reports saves the job fields and Enter in the assembly box inserts the typed assembly.
    ''' </summary>
    <Fact>
    Public Sub GridClickJobNameEnterReportsMenuAndAssemblyBoxDoTheirJobs()
        MakeEstimate()
        RunSql(dbfile, "INSERT INTO AssemblyInfo (Name, LaborMode) VALUES ('Outlet', 'hrly'); INSERT INTO AssemblyDetail (Tag, Qty, Description, Matcost, [job id]) VALUES (1, 1, 'Box', 3, 1)")
        Try
            OnUi(Sub()
                     Dim f = OpenEstimate()
                     ' Leaving the grid turns the Edit menu off, and a left mouse-up inside it
                     ' turns the menu on again.
                     Raise(f.MSHFlexGrid2, "OnLeave", EventArgs.Empty)
                     Assert.False(f.menuedit.Enabled)
                     Raise(f.MSHFlexGrid2, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 30, 0))
                     Assert.True(f.menuedit.Enabled)
                     ' Both presses are Enter; the first leaves Handled false and the second sets
                     ' it, which the array comparison below checks in order.
                     Dim keys = {New KeyPressEventArgs(ChrW(13)), New KeyPressEventArgs(ChrW(13))}
                     For Each k In keys
                         Raise(f.JobName, "OnKeyPress", k)
                     Next
                     Assert.Equal({False, True}, keys.Select(Function(k) k.Handled).ToArray())
                     f.AdditionalJobDescription.Text = "Permit by owner"
                     ' Opening Reports is what saves the additional job description into [Job
                     ' Description1].
                     f.mnuReports.PerformClick()
                     f.AssemblyButton.PerformClick()
                     f.AssemblyCombo.Text = "Outlet"
                     ' Enter in the assembly box inserts the typed assembly under the name "ASM:
                     ' Outlet" for job 636 and brings the Assembly button back.
                     Raise(f.AssemblyCombo, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                     Assert.True(f.AssemblyButton.Visible)
                 End Sub)
            Assert.Equal("Permit by owner", Db("SELECT [Job Description1] FROM EstimateInfo WHERE [JobID#] = 636"))
            Assert.Equal(1L, Db("SELECT COUNT(*) FROM EstAsmInfo WHERE Name = 'ASM: Outlet' AND jobid = 636"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub MaterialsSelectionAddsTheDoubleClickedPartAndReturns()
        MakeEstimate()
        Try
            OnUi(Sub()
                     Dim f = OpenEstimate()
                     f.MaterialsSelectionButton.PerformClick()
                     Dim p = Global.Estimating_Lite.My.MyProject.Forms.TV2MatSelect2
                     Assert.True(p.Visible)
                     ' The tree goes root, category, part. The category is selected before its
                     ' first part, Breaker, and selecting the part fills the description box.
                     Dim category = p.TreeView1.Nodes(0).Nodes(0)
                     p.TreeView1.SelectedNode = category
                     p.TreeView1.SelectedNode = category.Nodes(0)
                     Assert.Equal("Breaker", p.txtDescription(1).Text)
                     Raise(p.TreeView1, "OnDoubleClick", EventArgs.Empty)
                     ' After the double-click adds the part, Command1 closes the picker and the
                     ' grid gains a fifth row. The stored material cost of 12 is Breaker's cost of
                     ' 10 raised by its 20 markup.
                     p.Command1.PerformClick()
                     Assert.False(p.Visible)
                     Assert.Equal(5, f.MSHFlexGrid2.Rows)
                     Assert.Equal("Breaker", f.MSHFlexGrid2.get_TextMatrix(4, 2))
                 End Sub)
            Assert.Equal(12.0, CDbl(Db("SELECT Matcost FROM EstimateDetail WHERE [job id] = 636 AND Tag = 3 AND Description = 'Breaker'")))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub GridEditsReachTheEstimateDetailLines()
        MakeEstimate()
        Try
            OnUi(Sub()
                     Dim f = OpenEstimate()
                     Dim g = f.MSHFlexGrid2
                     ' Row 2 is the Wire line and column 1 is its quantity; double-clicking that
                     ' cell opens the cell editor over it.
                     g.Row = 2
                     g.Col = 1
                     Raise(g, "OnDoubleClick", EventArgs.Empty)
                     Assert.True(f.CellEditor.Visible)
                     f.CellEditor.Text = "4"
                     ' Enter commits quantity 4, so Wire's material becomes 4 x 1.50 = 6 in column
                     ' 7. Its labor becomes 2 and its tax 0.6, so 8.6 plus Box's 6.4 gives the 15
                     ' total.
                     Raise(f.CellEditor, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                     Assert.False(f.CellEditor.Visible)
                     Assert.Equal("6", g.get_TextMatrix(2, 7))
                     Assert.Equal(FormatCurrency(15, 2), f.txtTotal.Text)
                     g.Row = 2
                     f.EditCopy.PerformClick()
                     g.Row = 3
                     ' Pasting row 2 onto row 3 replaces Box with a second Wire line; that is why
                     ' the database ends with two Wire rows at quantity 4 and material 6.
                     f.EditPaste.PerformClick()
                     Assert.Equal("Wire", g.get_TextMatrix(3, 2))
                     f.EditSelect.PerformClick()
                     Assert.Equal(3, g.RowSel)
                     g.Row = 2
                     Answer("Yes")
                     ' Insert and Delete each ask for confirmation, answered Yes beforehand; the
                     ' row count goes 4 to 5 and back to 4.
                     f.EditInsert.PerformClick()
                     Assert.Equal(5, g.Rows)
                     g.Row = 2
                     Answer("Yes")
                     f.EditDelete.PerformClick()
                     Assert.Equal(4, g.Rows)
                 End Sub)
            Assert.Equal(2L, Db("SELECT COUNT(*) FROM EstimateDetail WHERE [job id] = 636 AND Description = 'Wire' AND Qty = 4 AND Totmat = 6"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub UpdatePricesTakesCostOrResaleFromTheDataSource()
        MakeEstimate()
        Try
            OnUi(Sub()
                     Dim f = OpenEstimate()
                     ' Cost pricing takes Wire's cost of 2 from Default.est, giving material 2 x 2
                     ' = 4 in column 7 and a frame title naming the mode.
                     f.mnuUpDateCost.PerformClick()
                     Assert.Contains("Cost Pricing", f.FlexGridFrame.Text)
                     Assert.Equal("4", f.MSHFlexGrid2.get_TextMatrix(2, 7))
                 End Sub)
            Assert.Equal(2.0, CDbl(Db("SELECT Matcost FROM EstimateDetail WHERE [job id] = 636 AND Tag = 1")))
            ' Resale pricing gives Wire 2 with its 50 markup, which is 3, while Box keeps its 4.
            OnUi(Sub() Global.Estimating_Lite.My.MyProject.Forms.EstimateViewEditForm2.mnuUpDateResale.PerformClick())
            Assert.Equal(3.0, CDbl(Db("SELECT Matcost FROM EstimateDetail WHERE [job id] = 636 AND Tag = 1")))
            Assert.Equal(4.0, CDbl(Db("SELECT Matcost FROM EstimateDetail WHERE [job id] = 636 AND Tag = 2")))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ACustomerWithNoEstimatesListsNoneAndLeavesTheWindowClosedToEdits()
        MakeEstimate()
        Try
            OnUi(Sub()
                     Dim f = OpenEstimate()
                     ' The reply is given before choosing a customer with no estimates, since that
                     ' choice shows a message.
                     Answer("OK")
                     f.CustomerName.SelectedIndex = f.CustomerName.FindStringExact("Nobody")
                     Assert.Equal(0, f.List1.Items.Count)
                     ' With no estimate, only the two grid rows above the lines remain, the total
                     ' is blank, and both the materials button and the Edit menu are disabled.
                     Assert.Equal(2, f.MSHFlexGrid2.Rows)
                     Assert.Equal("", f.txtTotal.Text)
                     Assert.False(f.MaterialsSelectionButton.Enabled)
                     Assert.False(f.menuedit.Enabled)
                 End Sub)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub AssemblyAndSectionLinesAreNotCutButDeleteTakesTheirInfoRows()
        MakeEstimate()
        AddAssemblyAndSection()
        Try
            OnUi(Sub()
                     Dim f = OpenEstimate()
                     ' Row 4 is the "ASM: Panel" line. Cut leaves it in place, so the grid keeps
                     ' six rows, while Delete removes it together with its EstAsmInfo row.
                     f.MSHFlexGrid2.Row = 4
                     f.EditCut.PerformClick()
                     Assert.Equal(6, f.MSHFlexGrid2.Rows)
                     Answer("Yes")
                     f.EditDelete.PerformClick()
                     ' After the first delete the section line has moved up to row 4, so the same
                     ' row is deleted again.
                     f.MSHFlexGrid2.Row = 4
                     Answer("Yes")
                     f.EditDelete.PerformClick()
                     Assert.Equal(4, f.MSHFlexGrid2.Rows)
                 End Sub)
            Assert.Equal(0L, Db("SELECT COUNT(*) FROM EstAsmInfo"))
            Assert.Equal(0L, Db("SELECT COUNT(*) FROM SectionInfo"))
            Assert.Equal(2L, Db("SELECT COUNT(*) FROM EstimateDetail WHERE [job id] = 636"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub PeriodsOfTimeKeepTheRateAndRepriceAssemblyAndSectionLabor()
        MakeEstimate()
        AddAssemblyAndSection()
        ' The section is priced by time at 20 per hour, so its labor of 40 converts to 2 hours.
        RunSql(dbfile, "UPDATE SectionInfo SET LaborMode = 'time', LaborRate = '20'")
        Try
            OnUi(Sub()
                     Module1.labor_rate = "40"
                     Dim f = OpenEstimate()
                     f.mnul2.PerformClick()
                     ' Switching to periods of time keeps the 40 rate. The assembly's 80 at 40/hr
                     ' becomes 2 hours, and the section also shows 2. Wire (1 hour) and Box (2
                     ' hours) bring the total to 7 x 40 = 280.
                     Assert.Equal("Periods Of Time  @  40/hr", f.Label6.Text)
                     Assert.Equal("2", f.MSHFlexGrid2.get_TextMatrix(5, 5))
                     Assert.Equal("2", f.MSHFlexGrid2.get_TextMatrix(4, 5))
                     Assert.Equal(FormatCurrency((1 + 2 + 2 + 2) * 40, 2), f.TotalLabor.Text)
                 End Sub)
            ' The mode is stored in l1 and the rate in l2. Switching back to hourly afterwards
            ' restores the assembly's labor of 80.
            Assert.Equal("time", Db("SELECT l1 FROM EstimateInfo WHERE [JobID#] = 636"))
            Assert.Equal("40", Db("SELECT l2 FROM EstimateInfo WHERE [JobID#] = 636"))
            Assert.Equal(2.0, CDbl(Db("SELECT Labrate FROM EstimateDetail WHERE Tag = 4")))
            OnUi(Sub() Global.Estimating_Lite.My.MyProject.Forms.EstimateViewEditForm2.mnul1.PerformClick())
            Assert.Equal("hrly", Db("SELECT l1 FROM EstimateInfo WHERE [JobID#] = 636"))
            Assert.Equal(80.0, CDbl(Db("SELECT Labrate FROM EstimateDetail WHERE Tag = 3")))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub CopyEstimateMakesANewOneWithAllItsRowsAndDeleteEstimateRemovesIt()
        MakeEstimate()
        AddAssemblyAndSection()
        Try
            OnUi(Sub()
                     Dim f = OpenEstimate()
                     Answer("OK")
                     ' Copying gives a new estimate 637 that the window switches to, with all four
                     ' lines, the assembly detail (joined through the copied EstAsmInfo row) and
                     ' the section info.
                     f.ToolStripMenuItem9.PerformClick()
                     Assert.Equal(2, f.List1.Items.Count)
                     Assert.Equal("637", f.JobId.Text)
                     Assert.Equal(6, f.MSHFlexGrid2.Rows)
                 End Sub)
            Assert.Equal(4L, Db("SELECT COUNT(*) FROM EstimateDetail WHERE [job id] = 637"))
            Assert.Equal(1L, Db("SELECT COUNT(*) FROM EstAssemblyDetail d JOIN EstAsmInfo a ON d.[job id] = a.[ID#] WHERE a.jobid = 637"))
            Assert.Equal(1L, Db("SELECT COUNT(*) FROM SectionInfo WHERE jobid = 637"))
            OnUi(Sub()
                     Answer("Yes")
                     ' Deleting estimate 637 leaves exactly the rows seeded for 636.
                     Global.Estimating_Lite.My.MyProject.Forms.EstimateViewEditForm2.ToolStripMenuItem10.PerformClick()
                 End Sub)
            Assert.Equal(0L, Db("SELECT COUNT(*) FROM EstimateInfo WHERE [JobID#] = 637"))
            Assert.Equal(4L, Db("SELECT COUNT(*) FROM EstimateDetail"))
            Assert.Equal(1L, Db("SELECT COUNT(*) FROM EstAssemblyDetail"))
            ' The shareware version makes no copy once more than 15 estimates were made.
            RunSql(dbfile, "INSERT INTO EstimateInfo ([JobID#], CustomerName) VALUES (651, 'Nobody')")
            OnUi(Sub()
                     Dim f = OpenEstimate()
                     Answer("OK")
                     f.ToolStripMenuItem9.PerformClick()
                 End Sub)
            Assert.Equal(2L, Db("SELECT COUNT(*) FROM EstimateInfo"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub AnEstimateMadeWithNewEstimateOpensHereWithItsLinesAndTotals()
        MakeEstimate()
        Try
            OnUi(Sub()
                     ' An estimate built through New Estimate for Nobody is reopened here and must
                     ' match.
                     ShowMain()._NewEstimateControl_2.PerformClick()
                     Dim t = Global.Estimating_Lite.My.MyProject.Forms.EstmateTakeOffForm
                     t.CustomerName.SelectedIndex = t.CustomerName.FindStringExact("Nobody")
                     t.MaterialsSelectionButton.PerformClick()
                     Dim tree = Global.Estimating_Lite.My.MyProject.Forms.TV2MaterialsSelection.TreeView1
                     tree.Nodes(0).Nodes(0).Expand()
                     Dim part = tree.Nodes(0).Nodes(0).Nodes(0)
                     ' The take-off picker selects a part through a node mouse click rather than
                     ' SelectedNode, so the click event is raised before the double-click that
                     ' adds it.
                     Raise(tree, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(part, MouseButtons.Left, 2, 0, 0))
                     Raise(tree, "OnDoubleClick", EventArgs.Empty)
                     Global.Estimating_Lite.My.MyProject.Forms.TV2MaterialsSelection.Command1.PerformClick()
                     t.MSHFlexGrid2.Row = 2
                     t.MSHFlexGrid2.Col = 1
                     Raise(t.MSHFlexGrid2, "OnDoubleClick", EventArgs.Empty)
                     t.CellEditor.Text = "3"
                     Raise(t.CellEditor, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                     Dim total = t.txtTotal.Text
                     Assert.NotEqual("", total)
                     t.Exit_Renamed.PerformClick()
                     Dim f = OpenEstimate("Nobody")
                     ' The new estimate is 637, the next id after 636, and its total must equal
                     ' the one shown in the take-off form.
                     Assert.Equal("637", f.JobId.Text)
                     Assert.Equal("Breaker", f.MSHFlexGrid2.get_TextMatrix(2, 2))
                     Assert.Equal(total, f.txtTotal.Text)
                 End Sub)
        Finally
            CloseAll()
        End Try
    End Sub

End Class
