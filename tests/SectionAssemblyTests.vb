Imports Estimating_Lite

''' <summary>
''' Sections (Add Section, EstSecForm, TV2Sections) and assemblies (Insert Assembly,
''' EstAssemblyDetail, TV2EstAssembly) inside an estimate, from the take-off and view/edit windows.
''' </summary>
<Collection("UI")>
Public Class SectionAssemblyTests

    Private Function Forms() As Global.Estimating_Lite.My.MyProject.MyForms
        Return Global.Estimating_Lite.My.MyProject.Forms
    End Function

    ''' <summary>
    ''' Invokes a control's protected On... method through reflection, which raises the event as if
    ''' the user had acted. Public is included so public methods are found too.
    ''' </summary>
    Private Sub Raise(ByVal c As Object, ByVal method As String, ByVal e As EventArgs)
        c.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>
    ''' The values fill the query's ? placeholders in order.
    ''' </summary>
    Private Function Db(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Return Scalar(Folder & "estimate.mdb", sql, values)
    End Function

    ''' <summary>A customer, two parts in the data source and a stored assembly "Panel" of two lines.</summary>
    Private Sub NewData()
        NewDataFolder()
        ' Assembly 7 "Panel" has two lines: 2 breakers (20 material) and 50 ft of wire (20
        ' material). Its stored totals add up to 40 material, 2 labor and 2.4 tax.
        RunSql(Folder & "estimate.mdb", "INSERT INTO CustomerInfo (CustomerName) VALUES ('Bell Farm'); INSERT INTO AssemblyInfo (AssemblyId, Name, Description, LaborMode) VALUES (7, 'Panel', 'Main panel', 'hrly'); INSERT INTO AssemblyDetail (Tag, Qty, Description, Unit, Matcost, Labrate, Tax, Totmat, Totlab, Tottax, [job id]) VALUES (1, 2, 'Breaker', 'ea', 10, 0.5, 6, 20, 1, 1.2, 7), (2, 50, 'Wire', 'ft', 0.4, 0.02, 6, 20, 1, 1.2, 7)")
        ' Both parts sit in section 1 "Plumbing" with markups of 20 and 10 percent. The section
        ' picker tree is built from these rows.
        RunSql(Folder & "Default.est", "INSERT INTO items (Tag, Mfr, Catalogno, Description, Unit, Matcost, Labrate, Tax, SectionNumber, SectionName, Markup) VALUES (1, 'ACME', 'C-1', 'Copper Pipe', 'ft', 2.5, 0.5, 6, 1, 'Plumbing', 20), (2, 'ACME', 'V-2', 'Ball Valve', 'ea', 12, 1.5, 6, 1, 'Plumbing', 10)")
        ' Rates are module globals that survive between tests. Clearing them keeps one test's rate
        ' from changing another test's figures.
        Module1.labor_rate = Nothing
        Module1.sec_labor_rate = Nothing
        Module1.est_asm_labor_rate = Nothing
    End Sub

    ''' <summary>New Estimate for the customer: estimate 636 in the take-off window.</summary>
    Private Function TakeOff() As EstmateTakeOffForm
        NewData()
        OnUi(Sub()
                 ShowMain()._NewEstimateControl_2.PerformClick()
                 Forms.EstmateTakeOffForm.CustomerName.SelectedIndex = 0
             End Sub)
        ' Fetched through OnUi, so the form is read on the UI thread.
        Return OnUi(Function() Forms.EstmateTakeOffForm)
    End Function

    ''' <summary>Double-clicks a grid cell, types into the cell editor and presses Enter.</summary>
    Private Sub EditCell(ByVal f As Object, ByVal row As Integer, ByVal text As String)
        ' f is declared Object, so these members are late-bound and the helper works on any form
        ' with MSHFlexGrid2 and CellEditor. Row 2 is the first line; an empty grid has only its 2
        ' header rows.
        f.MSHFlexGrid2.Row = row
        f.MSHFlexGrid2.Col = 1
        Raise(f.MSHFlexGrid2, "OnDoubleClick", EventArgs.Empty)
        f.CellEditor.Text = text
        ' Chr(13) is Enter, which commits the typed value to the cell.
        Raise(f.CellEditor, "OnKeyPress", New KeyPressEventArgs(Chr(13)))
    End Sub

    ''' <summary>Add Section in the take-off window, then both parts double-clicked in its picker.</summary>
    Private Function NewSection(ByVal t As EstmateTakeOffForm, ByVal name As String) As EstSecForm
        ' Prepared before the click, so it answers the section-name prompt with this name and OK.
        Fill(name, "OK")
        t.AddSecButton.PerformClick()
        Forms.EstSecForm.MaterialsSelectionButton.PerformClick()
        Dim tree = Forms.TV2Sections.TreeView1
        ' The first child of the root holds both Plumbing parts. It is expanded so its child nodes
        ' can be walked.
        tree.Nodes(0).Nodes(0).Expand()
        For Each part As TreeNode In tree.Nodes(0).Nodes(0).Nodes
            ' The mouse click with a click count of 2 selects the node first. OnDoubleClick
            ' carries no node, so it acts on that selection.
            Raise(tree, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(part, MouseButtons.Left, 2, 0, 0))
            Raise(tree, "OnDoubleClick", EventArgs.Empty)
        Next
        ' Closes the picker and returns to the section window.
        Forms.TV2Sections.Command1.PerformClick()
        Return Forms.EstSecForm
    End Function

    <Fact>
    Public Sub AddedSectionKeepsItsMaterialsAndCarriesItsTotalsToTheEstimateLine()
        Dim t = TakeOff()
        Try
            OnUi(Sub()
                     Dim s = NewSection(t, "Kitchen")
                     Assert.True(s.Visible)
                     Assert.Equal("SEC: Kitchen", s.AssemblyName.Text)
                     ' Quantity 10 of Copper Pipe on row 2 and quantity 2 of Ball Valve on row 3.
                     EditCell(s, 2, "10")
                     EditCell(s, 3, "2")
                     ' 67.784 is built as follows. Material is 10 × 2.5 × 1.2 = 30 plus 2 × 12 ×
                     ' 1.1 = 26.4, for 56.4. Labor is 10 × 0.5 + 2 × 1.5 = 8. Tax is 6% of 56.4 =
                     ' 3.384.
                     Assert.Equal(FormatCurrency(67.784, 2), s.txtTotal.Text)
                     RunSql(Folder & "Default.est", "UPDATE items SET Matcost = 4 WHERE Description = 'Copper Pipe'")
                     ' After the price update the pipe costs 4 × 1.2 = 4.8, so material becomes 48
                     ' + 26.4 = 74.4. Tax becomes 4.464, and the total 74.4 + 8 + 4.464 = 86.864.
                     s.mnuUpdateResale.PerformClick()
                     s.Command1.PerformClick()
                     Assert.False(s.Visible)
                     ' Row 2 of the take-off grid is the estimate's first line, now the section.
                     Assert.Equal("SEC: Kitchen", t.MSHFlexGrid2.get_TextMatrix(2, 2))
                     Assert.Equal(FormatCurrency(86.864, 2), t.txtTotal.Text)
                     ' A section with no lines yet updates to no lines.
                     Fill("Yard", "OK")
                     t.AddSecButton.PerformClick()
                     Forms.EstSecForm.mnuUpdateCost.PerformClick()
                     ' Two rows means only the headers: updating a section with no lines leaves it
                     ' empty.
                     Assert.Equal(2, Forms.EstSecForm.MSHFlexGrid2.Rows)
                 End Sub)
            ' The section is stored with the default "hrly" labor mode.
            Dim id = Db("select [id#] from SectionInfo where Name = 'SEC: Kitchen' and jobid = 636 and LaborMode = 'hrly'")
            Assert.Equal(2L, Db("select count(*) from SectionDetail where [job id] = ?", id))
            ' 12 marked up 10% gives the stored unit cost of 13.2.
            Assert.Equal(13.2, CDbl(Db("select Matcost from SectionDetail where [job id] = ? and Tag = 2", id)), 6)
            Assert.Equal(74.4, CDbl(Db("select SECTotalMaterial from SectionInfo where [id#] = ?", id)), 6)
            Assert.Equal(8.0, CDbl(Db("select LaborTotal from SectionInfo where [id#] = ?", id)), 6)
            Assert.Equal(74.4, CDbl(Db("select Totmat from EstimateDetail where [job id] = 636 and Tag = 1 and Description = 'SEC: Kitchen'")), 6)
            ' Tag 1 because the section is the estimate's first line.
            Assert.Equal(8.0, CDbl(Db("select Totlab from EstimateDetail where [job id] = 636 and Tag = 1")), 6)
            Assert.Equal(4.464, CDbl(Db("select Tottax from EstimateDetail where [job id] = 636 and Tag = 1")), 6)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SectionLinesAreCopiedInsertedPastedAndDeletedFromTheGridMenu()
        Dim t = TakeOff()
        Try
            OnUi(Sub()
                     Dim s = NewSection(t, "Bath")
                     EditCell(s, 2, "10")
                     s.MSHFlexGrid2.Row = 2
                     ' Row is set before each menu item because the items act on the current row.
                     ' Answer("Yes") is prepared before the items that ask for confirmation.
                     s.ToolStripMenuItem7.PerformClick()
                     Answer("Yes")
                     s.ToolStripMenuItem10.PerformClick()
                     s.MSHFlexGrid2.Row = 2
                     s.ToolStripMenuItem8.PerformClick()
                     s.MSHFlexGrid2.Row = 3
                     Answer("Yes")
                     s.ToolStripMenuItem11.PerformClick()
                     ' Four rows are the two header rows plus two lines.
                     Assert.Equal(4, s.MSHFlexGrid2.Rows)
                     ' 30 is 10 Copper Pipe at the marked-up cost of 3.
                     Assert.Equal(FormatCurrency(30, 2), s.TotalMaterials.Text)
                 End Sub)
            Dim id = Db("select [id#] from SectionInfo where Name = 'SEC: Bath'")
            Assert.Equal(2L, Db("select count(*) from SectionDetail where [job id] = ?", id))
            Assert.Equal(30.0, CDbl(Db("select Totmat from SectionDetail where [job id] = ? and Tag = 1 and Description = 'Copper Pipe'", id)), 6)
            Assert.Equal("Ball Valve", Db("select Description from SectionDetail where [job id] = ? and Tag = 2", id))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub InsertedAssemblyIsCopiedIntoTheEstimateAndEditedInItsWindow()
        Dim t = TakeOff()
        Try
            OnUi(Sub()
                     t.AssemblyButton.PerformClick()
                     ' Choosing the first assembly inserts it into the estimate and opens it in
                     ' EstAssemblyDetail.
                     t.AssemblyCombo.SelectedIndex = 0
                     Dim a = Forms.EstAssemblyDetail
                     Assert.True(a.Visible)
                     Assert.Equal("Breaker", a.MSHFlexGrid2.get_TextMatrix(2, 2))
                     ' Raising the breakers from 2 to 3 gives 30 + 20 = 50 material and 1.5 + 1 =
                     ' 2.5 labor. Tax is 6% of 50 = 3, so the total is 55.5.
                     EditCell(a, 2, "3")
                     Assert.Equal(FormatCurrency(55.5, 2), a.txtTotal.Text)
                     a.Command1.PerformClick()
                     Assert.Equal("ASM: Panel", t.MSHFlexGrid2.get_TextMatrix(2, 2))
                 End Sub)
            ' The Description is copied from the stored assembly into the estimate's copy.
            Dim id = Db("select [ID#] from EstAsmInfo where Name = 'ASM: Panel' and jobid = 636 and Description = 'Main panel'")
            Assert.Equal(2L, Db("select count(*) from EstAssemblyDetail where [job id] = ?", id))
            Assert.Equal(30.0, CDbl(Db("select Totmat from EstAssemblyDetail where [job id] = ? and Tag = 1", id)), 6)
            Assert.Equal(50.0, CDbl(Db("select Totmat from EstimateDetail where [job id] = 636 and Tag = 1 and Description = 'ASM: Panel'")), 6)
            Assert.Equal(2.5, CDbl(Db("select Totlab from EstimateDetail where [job id] = 636 and Tag = 1")), 6)
            Assert.Equal(3.0, CDbl(Db("select Tottax from EstimateDetail where [job id] = 636 and Tag = 1")), 6)
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>Existing Estimate for estimate 636 (hourly labor) in the view/edit window.</summary>
    Private Function ViewEdit() As EstimateViewEditForm2
        NewData()
        ' l1 "hrly" marks the estimate's labor mode as hourly.
        RunSql(Folder & "estimate.mdb", "INSERT INTO EstimateInfo (CustomerName, [JobID#], l1) VALUES ('Bell Farm', 636, 'hrly')")
        OnUi(Sub()
                 ShowMain()._ExistingEstimateControl_3.PerformClick()
                 Forms.EstimateViewEditForm2.CustomerName.SelectedIndex = 0
                 Forms.EstimateViewEditForm2.List1.SelectedIndex = 0
             End Sub)
        Return OnUi(Function() Forms.EstimateViewEditForm2)
    End Function

    <Fact>
    Public Sub SectionsAndAssembliesAreAddedFromTheViewEditWindowToo()
        Dim v = ViewEdit()
        Try
            OnUi(Sub()
                     v.AssemblyButton.PerformClick()
                     v.AssemblyCombo.SelectedIndex = 0
                     ' Panel goes in unedited: 40 material, 2 labor and 2.4 tax.
                     Forms.EstAssemblyDetail.Command1.PerformClick()
                     Fill("Attic", "OK")
                     v.mnuAddSec.PerformClick()
                     ' Attic returns with no lines and adds nothing, so the total is 40 + 2 + 2.4
                     ' = 44.4.
                     Forms.EstSecForm.Command1.PerformClick()
                     Assert.Equal("ASM: Panel", v.MSHFlexGrid2.get_TextMatrix(2, 2))
                     Assert.Equal("SEC: Attic", v.MSHFlexGrid2.get_TextMatrix(3, 2))
                     Assert.Equal(FormatCurrency(44.4, 2), v.txtTotal.Text)
                 End Sub)
            Assert.Equal(40.0, CDbl(Db("select Totmat from EstimateDetail where [job id] = 636 and Tag = 1 and Description = 'ASM: Panel'")), 6)
            Assert.Equal(1L, Db("select count(*) from EstimateDetail where [job id] = 636 and Tag = 2 and Description = 'SEC: Attic'"))
            Assert.Equal(1L, Db("select count(*) from SectionInfo where jobid = 636 and Name = 'SEC: Attic'"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub AnAssemblyNotFoundOrWithoutLinesIsNotInserted()
        Dim v = ViewEdit()
        Try
            RunSql(Folder & "estimate.mdb", "INSERT INTO AssemblyInfo (AssemblyId, Name) VALUES (8, 'Empty')")
            OnUi(Sub()
                     v.AssemblyButton.PerformClick()
                     ' Panel is deleted after the combo was filled, so its name is still listed
                     ' but its record is gone.
                     RunSql(Folder & "estimate.mdb", "DELETE FROM AssemblyInfo WHERE Name = 'Panel'")
                     ' OK acknowledges the message shown for the missing or empty assembly.
                     Answer("OK")
                     v.AssemblyCombo.SelectedIndex = 1
                     v.AssemblyButton.PerformClick()
                     Answer("OK")
                     v.AssemblyCombo.SelectedIndex = 0
                     ' No line was added, and the Insert Assembly button remains available.
                     Assert.Equal(2, v.MSHFlexGrid2.Rows)
                     Assert.True(v.AssemblyButton.Visible)
                 End Sub)
            ' Neither attempt wrote an EstAsmInfo row.
            Assert.Equal(0L, Db("select count(*) from EstAsmInfo"))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' Sections at 30 an hour turn their own labor into units, on Periods Of Time and on Return To
    ''' Estimate; an hourly one after them goes at the estimate's 55, which the estimate keeps.
    ''' </summary>
    <Fact>
    Public Sub ASectionsRateLeavesTheEstimatesLaborRate()
        Dim t = TakeOff()
        Try
            OnUi(Sub()
                     ' Both sections return at once with no lines; their labor totals are set
                     ' directly in the database below.
                     NewSection(t, "Loft").Command1.PerformClick()
                     NewSection(t, "Porch").Command1.PerformClick()
                 End Sub)
            ' Loft becomes time-based at 30 an hour with 60 of labor, which is 2 units. Porch
            ' stays hourly with 30.
            RunSql(Folder & "estimate.mdb", "UPDATE SectionInfo SET LaborMode = 'time', LaborRate = '30', LaborTotal = 60 WHERE Name = 'SEC: Loft'; UPDATE SectionInfo SET LaborTotal = 30 WHERE Name = 'SEC: Porch'")
            OnUi(Sub()
                     Module1.labor_rate = "55"
                     ' Switching the estimate to time units at 55 makes Loft 60 / 30 = 2 and Porch
                     ' 30 / 55. Total labor is 2 × 55 + 30 = 140.
                     t.mnul2.PerformClick()
                     Assert.Equal("2", t.MSHFlexGrid2.get_TextMatrix(2, 5))
                     Assert.Equal(30 / 55, CDbl(t.MSHFlexGrid2.get_TextMatrix(3, 5)), 6)
                     Assert.Equal(FormatCurrency(2 * 55 + 30, 2), t.TotalLabor.Text)
                     Dim s = NewSection(t, "Attic")
                     ' Set as the section's own rate before that section's mnul2 click.
                     Module1.sec_labor_rate = "30"
                     s.mnul2.PerformClick()
                     EditCell(s, 2, "4")
                     s.Command1.PerformClick()
                     ' The new section's line shows 2, and labor_rate afterwards is still "55", so
                     ' the section rate did not replace the estimate's rate.
                     Assert.Equal("2", t.MSHFlexGrid2.get_TextMatrix(4, 5))
                 End Sub)
            Assert.Equal("55", Module1.labor_rate)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingTheRateBoxWithoutARateKeepsTheSectionHourly()
        Dim t = TakeOff()
        Try
            OnUi(Sub()
                     Fill("Yard", "OK")
                     t.mnuAddSec.PerformClick()
                     ' mnul2 opens the Form2 rate box, which would block PerformClick. This timer,
                     ' ticking on the UI thread inside that window's loop, closes it without
                     ' entering a rate.
                     Dim closer As New System.Windows.Forms.Timer With {.Interval = 200}
                     AddHandler closer.Tick, Sub()
                                                 If Forms.Form2.Visible Then
                                                     closer.Stop()
                                                     Forms.Form2.Close()
                                                 End If
                                             End Sub
                     closer.Start()
                     Forms.EstSecForm.mnul2.PerformClick()
                     ' mnul1, the hourly option, stays checked, and the stored LaborMode stays
                     ' "hrly".
                     Assert.True(Forms.EstSecForm.mnul1.Checked)
                 End Sub)
            Assert.Equal("hrly", Db("select LaborMode from SectionInfo where Name = 'SEC: Yard'"))
        Finally
            CloseAll()
        End Try
    End Sub

End Class
