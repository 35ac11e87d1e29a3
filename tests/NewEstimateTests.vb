Imports Estimating_Lite

''' <summary>
''' Estimating > New Estimate: the take-off window (EstmateTakeOffForm), its materials picker
''' (TV2MaterialsSelection), the grid and the labor/tax rate box (Form2).
''' </summary>
<Collection("UI")>
Public Class NewEstimateTests

    ''' <summary>
    ''' The same default instance as Harness.ShowMain uses, hidden rather than closed between tests.
    ''' </summary>
    Private Function Main() As ZalveNex
        Return Global.Estimating_Lite.My.MyProject.Forms.ZalveNex
    End Function

    ''' <summary>
    ''' The take-off window is a default instance too, so tests see the one that New Estimate
    ''' showed.
    ''' </summary>
    Private Function TakeOff() As EstmateTakeOffForm
        Return Global.Estimating_Lite.My.MyProject.Forms.EstmateTakeOffForm
    End Function

    ''' <summary>Types text and Enter into the next modal box (InputBox, Form2) and presses its button.</summary>
    Private Sub Fill(ByVal text As String, ByVal button As String)
        ' Differs from Harness.Fill: it looks only for a visible TextBox and sends Enter to it
        ' before pressing the button, for boxes whose handlers act on that key.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal Then
                                       t.Stop()
                                       Dim box = AllControls(f).OfType(Of TextBox)().First(Function(b) b.Visible)
                                       box.Text = text
                                       ' Setting Text does not raise KeyPress, so the protected
                                       ' OnKeyPress is called to run the box's Enter handling.
                                       Raise(box, "OnKeyPress", New KeyPressEventArgs(Chr(13)))
                                       AllControls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "").StartsWith(button)).PerformClick()
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Raises a control's event the way its own input handling does (OnDoubleClick ...).</summary>
    Private Sub Raise(ByVal c As Object, ByVal method As String, ByVal e As EventArgs)
        ' The flags find protected On methods as well as public ones. A name that is not found
        ' leaves m as Nothing, and the Invoke call then throws.
        Dim m = c.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        m.Invoke(c, New Object() {e})
    End Sub

    <Fact>
    Public Sub NewEstimateForTheFirstCustomerAsksForTheCustomerAndCreatesTheEstimate()
        ' CustomerInfo starts empty, so New Estimate asks for the customer through an InputBox;
        ' Fill is queued before the click that shows it.
        Dim dir = NewDataFolder()
        Try
            OnUi(Sub()
                     ShowMain()
                     Fill("Acme Builders", "OK")
                     Main()._NewEstimateControl_2.PerformClick()
                 End Sub)
            ' The take-off window is not modal, so the first OnUi returns once it is shown. This
            ' second call checks the window's state afterwards.
            OnUi(Sub()
                     Dim f = TakeOff()
                     Assert.True(f.Visible)
                     ' The first estimate in a fresh folder gets job 636, and the customer typed
                     ' in is stored in CustomerInfo as well as on that estimate.
                     Assert.Equal("636", f.JobId.Text)
                     Assert.Equal("Acme Builders", f.TextBox1.Text)
                 End Sub)
            Assert.Equal(1L, Scalar(dir & "estimate.mdb", "select count(*) from CustomerInfo where CustomerName = 'Acme Builders'"))
            Assert.Equal("Acme Builders", Scalar(dir & "estimate.mdb", "select CustomerName from EstimateInfo where [JobID#] = 636"))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>A customer with an address, two parts in the data source, and a new estimate for the customer.</summary>
    Private Function StartEstimate() As String
        Dim dir = NewDataFolder()
        RunSql(dir & "estimate.mdb", "INSERT INTO CustomerInfo (CustomerName, CustomerAdress, CustomerCity, CustomerState, CustomerZip) VALUES ('Bell Farm', '1 Mill Rd', 'Ayr', 'KS', '67001')")
        RunSql(dir & "Default.est", "INSERT INTO items (Tag, Mfr, Catalogno, Description, Unit, Matcost, Labrate, Tax, SectionNumber, SectionName, Markup) VALUES (1, 'ACME', 'C-1', 'Copper Pipe', 'ft', 2.5, 0.5, 6, 1, 'Plumbing', 20), (2, 'ACME', 'V-2', 'Ball Valve', 'ea', 12, 1.5, 6, 1, 'Plumbing', 10)")
        ' labor_rate is a shared module field that a labor-mode test sets to "40", so it is reset
        ' for each new estimate.
        Module1.labor_rate = Nothing
        OnUi(Sub()
                 ShowMain()
                 Main()._NewEstimateControl_2.PerformClick()
                 ' Index 0 is Bell Farm, the only customer. Choosing it creates estimate 636,
                 ' which Detail and Info below read.
                 TakeOff().CustomerName.SelectedIndex = 0
             End Sub)
        Return dir
    End Function

    ''' <summary>Double-clicks the named parts in the materials picker, then returns to the estimate.</summary>
    Private Sub AddMaterials(ByVal ParamArray names() As String)
        OnUi(Sub()
                 TakeOff().MaterialsSelectionButton.PerformClick()
                 ' The first category under the first root node is the Plumbing section, the only
                 ' section in this data.
                 Dim tree = Global.Estimating_Lite.My.MyProject.Forms.TV2MaterialsSelection.TreeView1
                 Dim category = tree.Nodes(0).Nodes(0)
                 category.Expand()
                 For Each name In names
                     Dim part = category.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = name)
                     ' The node click with a count of 2 sets the node the tree's handler works on;
                     ' the double-click then adds that part as an estimate line.
                     Raise(tree, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(part, MouseButtons.Left, 2, 0, 0))
                     Raise(tree, "OnDoubleClick", EventArgs.Empty)
                 Next
                 ' Command1 closes the picker and returns to the estimate.
                 Global.Estimating_Lite.My.MyProject.Forms.TV2MaterialsSelection.Command1.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub MaterialsPickedInThePickerBecomeEstimateLines()
        Dim dir = StartEstimate()
        Try
            AddMaterials("Copper Pipe", "Ball Valve")
            OnUi(Sub()
                     Dim g = TakeOff().MSHFlexGrid2
                     ' Two parts give 4 rows: the lines are rows 2 and 3, and an estimate with no
                     ' lines has 2 rows.
                     Assert.Equal(4, g.Rows)
                     Assert.Equal("Copper Pipe", g.get_TextMatrix(2, 2))
                     Assert.Equal("Ball Valve", g.get_TextMatrix(3, 2))
                 End Sub)
            Assert.Equal(2L, Scalar(dir & "estimate.mdb", "select count(*) from EstimateDetail where [job id] = 636"))
            ' Ball Valve is stored at its price with markup: 12 × 1.10 = 13.2.
            Assert.Equal(13.2, CDbl(Scalar(dir & "estimate.mdb", "select Matcost from EstimateDetail where [job id] = 636 and Tag = 2")), 6)
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>Double-clicks a grid cell, types into the cell editor and presses Enter.</summary>
    Private Sub EditCell(ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        Dim g = TakeOff().MSHFlexGrid2
        ' Row and Col choose the cell that the double-click handler opens CellEditor on.
        g.Row = row
        g.Col = col
        Raise(g, "OnDoubleClick", EventArgs.Empty)
        Assert.True(TakeOff().CellEditor.Visible)
        TakeOff().CellEditor.Text = text
        ' Enter in the cell editor commits the typed value to the grid and the database.
        Raise(TakeOff().CellEditor, "OnKeyPress", New KeyPressEventArgs(Chr(13)))
    End Sub

    Private Function Detail(ByVal dir As String, ByVal column As String, ByVal tag As Integer) As Object
        ' The column name is put into the SQL text, and the tag is passed as a parameter.
        Return Scalar(dir & "estimate.mdb", "select " & column & " from EstimateDetail where [job id] = 636 and Tag = ?", tag)
    End Function

    Private Function Info(ByVal dir As String, ByVal column As String) As Object
        Return Scalar(dir & "estimate.mdb", "select " & column & " from EstimateInfo where [JobID#] = 636")
    End Function

    <Fact>
    Public Sub JobTextsAndSameAsBillingAreSavedOnTheEstimate()
        Dim dir = StartEstimate()
        Try
            OnUi(Sub()
                     Dim f = TakeOff()
                     ' Same as billing copies the customer's address, city and "state  zip" into
                     ' the job location, with the parts joined by vbCrLf.
                     f.CheckBox1.Checked = True
                     ' Focus returns False when the box cannot take focus, so these asserts catch
                     ' a box that is hidden or disabled. The values reach the database only after
                     ' focus has moved on to JobId.
                     Assert.True(f.JobDescription.Focus())
                     f.JobDescription.Text = "Barn plumbing"
                     f.HScroll1.Value = 1
                     Assert.True(f.AdditionalJobDescription.Focus())
                     f.AdditionalJobDescription.Text = "Phase 2"
                     f.JobId.Focus()
                 End Sub)
            Assert.Equal("1 Mill Rd" & vbCrLf & "Ayr" & vbCrLf & "KS  67001", Info(dir, "[JobName-Location]"))
            Assert.Equal("Barn plumbing", Info(dir, "JobDescription"))
            Assert.Equal("Phase 2", Info(dir, "[Job Description1]"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SameAsBillingBeforeACustomerIsChosenOnlySaysThereIsNone()
        Dim dir = NewDataFolder()
        ' The customer exists but is never chosen, so there is no address to copy.
        RunSql(dir & "estimate.mdb", "INSERT INTO CustomerInfo (CustomerName, CustomerAdress) VALUES ('Bell Farm', '1 Mill Rd')")
        Try
            OnUi(Sub()
                     ShowMain()
                     Main()._NewEstimateControl_2.PerformClick()
                     ' Queued after the click because the take-off window is not modal. The box it
                     ' answers comes from ticking the check box, and JobName stays empty.
                     Answer("OK")
                     TakeOff().CheckBox1.Checked = True
                     Assert.Equal("", TakeOff().JobName.Text)
                 End Sub)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub EditedQuantitiesPriceTheLinesAndTheTotals()
        Dim dir = StartEstimate()
        Try
            AddMaterials("Copper Pipe", "Ball Valve")
            OnUi(Sub()
                     ' Column 1 is the quantity. At 2.5 with 20% markup, Copper Pipe costs 3 each,
                     ' so 10 make the 30 in column 7. Ball Valve at 13.2 × 2 gives 26.4, and
                     ' materials total 56.4. Labor is 10 × 0.5 + 2 × 1.5 = 8. Tax at 6% of 56.4 is
                     ' 3.384, and 56.4 + 8 + 3.384 = 67.784.
                     EditCell(2, 1, "10")
                     EditCell(3, 1, "2")
                     Dim f = TakeOff()
                     Assert.Equal("30", f.MSHFlexGrid2.get_TextMatrix(2, 7))
                     Assert.Equal(FormatCurrency(56.4, 2), f.TotalMaterials.Text)
                     Assert.Equal(FormatCurrency(8, 2), f.TotalLabor.Text)
                     Assert.Equal(FormatCurrency(3.384, 2), f.TotalTax.Text)
                     Assert.Equal(FormatCurrency(67.784, 2), f.txtTotal.Text)
                     ' Leaving the grid turns the Edit menu off; a click in it turns it on again.
                     Raise(f.MSHFlexGrid2, "OnLeave", EventArgs.Empty)
                     Assert.False(f.EditMenu.Enabled)
                     ' A left click at (5, 30) inside the grid turns the Edit menu back on.
                     Raise(f.MSHFlexGrid2, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 30, 0))
                     Assert.True(f.EditMenu.Enabled)
                 End Sub)
            ' Tags follow the grid order: tag 1 is Copper Pipe, and tag 2 is Ball Valve, whose
            ' 26.4 × 6% gives the 1.584 of tax.
            Assert.Equal(10.0, CDbl(Detail(dir, "Qty", 1)))
            Assert.Equal(30.0, CDbl(Detail(dir, "Totmat", 1)), 6)
            Assert.Equal(1.584, CDbl(Detail(dir, "Tottax", 2)), 6)
            Assert.Equal(67.784, CDbl(Info(dir, "EstTotal")), 6)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub CutInsertPasteAndDeleteMoveTheLines()
        Dim dir = StartEstimate()
        Try
            AddMaterials("Copper Pipe", "Ball Valve")
            OnUi(Sub()
                     EditCell(2, 1, "10")
                     Dim f = TakeOff()
                     Dim g = f.MSHFlexGrid2
                     g.Row = 2
                     Answer("Yes")
                     ' After this removal of row 2 only Ball Valve is left in the database,
                     ' renumbered to Tag 1.
                     f.ToolStripMenuItem2.PerformClick()
                 End Sub)
            Assert.Equal(1L, Scalar(dir & "estimate.mdb", "select count(*) from EstimateDetail where [job id] = 636"))
            Assert.Equal("Ball Valve", Detail(dir, "Description", 1))
            OnUi(Sub()
                     Dim f = TakeOff()
                     Dim g = f.MSHFlexGrid2
                     g.Row = 2
                     Answer("Yes")
                     f.ToolStripMenuItem6.PerformClick()
                     ' The inserted row brings the grid back to 4 rows, and the removed Copper
                     ' Pipe line is pasted into row 3.
                     Assert.Equal(4, g.Rows)
                     g.Row = 3
                     g.Focus()
                     f.EditPaste.PerformClick()
                     Assert.Equal("Copper Pipe", g.get_TextMatrix(3, 2))
                 End Sub)
            ' The pasted line keeps its quantity of 10, so its material total is 30 again.
            Assert.Equal("Copper Pipe", Detail(dir, "Description", 2))
            Assert.Equal(30.0, CDbl(Detail(dir, "Totmat", 2)), 6)
            OnUi(Sub()
                     Dim f = TakeOff()
                     f.MSHFlexGrid2.Row = 2
                     f.MSHFlexGrid2.Focus()
                     Answer("Yes")
                     f.EditDelete.PerformClick()
                     ' Deleting row 2 removes Ball Valve, leaving one line, Copper Pipe renumbered
                     ' to Tag 1, with 30 of materials.
                     Assert.Equal(3, f.MSHFlexGrid2.Rows)
                     Assert.Equal(FormatCurrency(30, 2), f.TotalMaterials.Text)
                 End Sub)
            Assert.Equal("Copper Pipe", Detail(dir, "Description", 1))
            Assert.Equal(1L, Scalar(dir & "estimate.mdb", "select count(*) from EstimateDetail where [job id] = 636"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub LaborModesAndTaxRatesRepriceTheEstimate()
        Dim dir = StartEstimate()
        Try
            AddMaterials("Copper Pipe")
            OnUi(Sub()
                     EditCell(2, 1, "10")
                     Dim f = TakeOff()
                     ' The rate box asks for a rate of 40, so labor becomes 10 × 0.5 hours × 40 =
                     ' 200. The mode is stored as l1 "time" and the rate as l2.
                     Fill("40", "OK")
                     f.mnul2.PerformClick()
                     Assert.Equal(FormatCurrency(200, 2), f.TotalLabor.Text)
                 End Sub)
            Assert.Equal("time", Info(dir, "l1"))
            Assert.Equal("40", Info(dir, "l2"))
            OnUi(Sub()
                     Dim f = TakeOff()
                     ' Back to the first mode labor is 10 × 0.5 = 5 and l2 is cleared, but
                     ' Module1.labor_rate keeps "40". A tax rate of 10% then taxes the 30 of
                     ' materials at 3, stored as t1 "sr" and t2 "10".
                     f.mnul1.PerformClick()
                     Assert.Equal(FormatCurrency(5, 2), f.TotalLabor.Text)
                     Fill("10", "OK")
                     f.mnut2.PerformClick()
                     Assert.Equal(FormatCurrency(3, 2), f.TotalTax.Text)
                 End Sub)
            Assert.Equal("hrly", Info(dir, "l1"))
            Assert.Null(Info(dir, "l2"))
            Assert.Equal("sr", Info(dir, "t1"))
            Assert.Equal("10", Info(dir, "t2"))
            Assert.Equal("40", Module1.labor_rate)
            Assert.Equal(3.0, CDbl(Detail(dir, "Tottax", 1)), 6)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub UpdatePricingTakesCostOrResaleFromTheDataSource()
        Dim dir = StartEstimate()
        Try
            AddMaterials("Copper Pipe")
            OnUi(Sub() EditCell(2, 1, "10"))
            ' The data-source price changes after the line was added. Setting DataSourceId to 0
            ' lets the assert below show that the cost update stores Module1.DefaultDSId.
            RunSql(dir & "Default.est", "UPDATE items SET Matcost = 4 WHERE Description = 'Copper Pipe'")
            RunSql(dir & "estimate.mdb", "UPDATE EstimateInfo SET DataSourceId = 0")
            ' The cost update prices at cost, 4 × 10 = 40. The resale update adds the 20% markup:
            ' 4 × 1.2 = 4.8 each, 48 in all.
            OnUi(Sub() TakeOff().mnuUpdateCost.PerformClick())
            Assert.Equal(40.0, CDbl(Detail(dir, "Totmat", 1)), 6)
            Assert.Equal(CLng(Module1.DefaultDSId), Info(dir, "DataSourceId"))
            OnUi(Sub() TakeOff().mnuUpdateResale.PerformClick())
            Assert.Equal(4.8, CDbl(Detail(dir, "Matcost", 1)), 6)
            OnUi(Sub() Assert.Equal(FormatCurrency(48, 2), TakeOff().TotalMaterials.Text))
            ' With its last line deleted, the estimate updates to no lines.
            OnUi(Sub()
                     ' Removing the only line and then updating leaves an estimate with no lines,
                     ' and the grid at its empty size of 2 rows.
                     Dim f = TakeOff()
                     f.MSHFlexGrid2.Row = 2
                     Answer("Yes")
                     f.ToolStripMenuItem7.PerformClick()
                     f.mnuUpdateCost.PerformClick()
                     Assert.Equal(2, f.MSHFlexGrid2.Rows)
                 End Sub)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ProposalOfAnEstimateWhoseLastLineWasDeletedDoesNothing()
        Dim dir = StartEstimate()
        Try
            AddMaterials("Copper Pipe")
            OnUi(Sub()
                     EditCell(2, 1, "10")
                     Dim f = TakeOff()
                     f.MSHFlexGrid2.Row = 2
                     Answer("Yes")
                     ' Once the last line is removed the total box is empty and the stored
                     ' EstTotal is 0, so Proposal opens no PaymentTerms form.
                     f.ToolStripMenuItem7.PerformClick()
                     Assert.Equal("", f.txtTotal.Text)
                     f.mnuProposal.PerformClick()
                     Assert.False(Application.OpenForms.Cast(Of Form)().Any(Function(x) TypeOf x Is PaymentTerms))
                 End Sub)
            Assert.Equal(0.0, CDbl(Info(dir, "EstTotal")))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SharewareWarnsFromTheEighthEstimateAndRefusesTheSixteenth()
        Dim dir = NewDataFolder()
        ' One estimate, numbered 650, already exists. The first New Estimate gets 651 and shows
        ' the take-off window; the second leaves Module1.jobidnumber at 0 and the window hidden.
        RunSql(dir & "estimate.mdb", "INSERT INTO CustomerInfo (CustomerName) VALUES ('Bell Farm'); INSERT INTO EstimateInfo (CustomerName, [JobID#]) VALUES ('Bell Farm', 650)")
        Try
            For Each expected In {651, 0}
                OnUi(Sub()
                         ShowMain()
                         Main()._NewEstimateControl_2.PerformClick()
                         ' Answers the box that appears once the customer is chosen. The final
                         ' count of 2 shows that the refused estimate adds no row.
                         Answer("OK")
                         TakeOff().CustomerName.SelectedIndex = 0
                         Assert.Equal(expected, Module1.jobidnumber)
                         Assert.Equal(expected <> 0, TakeOff().Visible)
                     End Sub)
            Next
            Assert.Equal(2L, Scalar(dir & "estimate.mdb", "select count(*) from EstimateInfo"))
        Finally
            CloseAll()
        End Try
    End Sub

End Class
