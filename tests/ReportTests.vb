Imports Estimating_Lite
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Reports of an estimate (take-off window's Reports menu): Materials Summary, Material List,
''' Assembly Materials List, Sections Materials List, Section Report, Assembly Report, Proposal.
''' </summary>
<Collection("UI")>
Public Class ReportTests

    Private failure As Exception
    ''' <summary>
    ''' Counts the windows WhenShown found and closed. Tests assert 1 to prove the dialog really
    ''' appeared, because a check that never runs can never fail.
    ''' </summary>
    Private seen As Integer
    ''' <summary>
    ''' Holds the exception thrown by a WhenShown check. The check runs inside a timer tick, outside
    ''' the test's own call, so an assertion failing there would otherwise be lost. Tests assert
    ''' this is Nothing once OnUi returns, and MakeEstimate resets it.
    ''' </summary>
    Private watch As System.Windows.Forms.Timer

    Private Function Main() As ZalveNex
        Return Global.Estimating_Lite.My.MyProject.Forms.ZalveNex
    End Function

    Private Function TakeOff() As EstmateTakeOffForm
        Return Global.Estimating_Lite.My.MyProject.Forms.EstmateTakeOffForm
    End Function

    ''' <summary>
    ''' Estimate 636 of Bell Farm: two lines, an assembly of two parts and a section of one part;
    ''' the main window loaded on it, the take-off window holding it.
    ''' </summary>
    Private Function MakeEstimate() As String
        Dim dir = NewDataFolder()
        ' Assembly and section detail rows use the assembly's ID# (7) and the section's id# (3) as
        ' [job id], not the estimate's 636. Their totals match the estimate lines: 30 + 10.5 =
        ' 40.5 for "ASM: Pump Set", and 3 lamps × 3 = 9 for "SEC: Loft".
        RunSql(dir & "estimate.mdb",
            "UPDATE CompanyInfo SET CompanyName = 'Oak Electric', CompanyCity = 'Wichita';" &
            "INSERT INTO CustomerInfo (CustomerName, CustomerAdress, CustomerCity) VALUES ('Bell Farm', '1 Mill Rd', 'Ayr');" &
            "INSERT INTO EstimateInfo (CustomerName, [JobID#], [Date], [JobName-Location], JobDescription, [Job Description1], EstTotal) VALUES ('Bell Farm', 636, '2024-05-01', 'Barn', 'Rewire the barn', 'Permit by owner', 1234.56);" &
            "INSERT INTO EstimateDetail (Tag, Mfr, Catalogno, Qty, Description, Unit, Matcost, Totmat, [job id]) VALUES (1, 'ACME', 'C-1', 10, 'Copper Pipe', 'ft', 2.5, 25, 636), (2, '', '', 1, 'ASM: Pump Set', '', 0, 40.5, 636), (3, '', '', 1, 'SEC: Loft', '', 0, 9, 636);" &
            "INSERT INTO EstAsmInfo (Name, Description, jobid, [ID#]) VALUES ('ASM: Pump Set', 'Pump and valve', 636, 7);" &
            "INSERT INTO EstAssemblyDetail (Tag, Mfr, Catalogno, Qty, Description, Unit, Matcost, Totmat, Totlab, Tottax, [job id]) VALUES (1, 'FLO', 'P-9', 1, 'Pump', 'ea', 30, 30, 2, 1.8, 7), (2, 'ACME', 'V-2', 1, 'Ball Valve', 'ea', 10.5, 10.5, 0.5, 0.63, 7);" &
            "INSERT INTO SectionInfo (Name, jobid, [id#]) VALUES ('SEC: Loft', 636, 3);" &
            "INSERT INTO SectionDetail (Tag, Mfr, Catalogno, Qty, Description, Unit, Matcost, Totmat, Totlab, Tottax, [job id]) VALUES (1, 'LUX', 'L-4', 3, 'Lamp', 'ea', 3, 9, 1.5, 0.54, 3);")
        OnUi(Sub()
                 ' Load fires only once per form instance. When the main window already exists
                 ' from an earlier test, OnLoad is invoked through reflection so it reads the
                 ' fresh data folder; otherwise Show below raises Load itself.
                 If Main().Created Then Main().GetType().GetMethod("OnLoad", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main(), New Object() {EventArgs.Empty})
                 Main().Show()
                 ' Module globals that the report menus read for the current job and customer.
                 ' Both must match the inserted rows or the reports come up empty.
                 Module1.jobidnumber = 636
                 Module1.CNS = "Bell Farm"
                 ' The proposal path reads the estimate total from this text box.
                 ' ProposalAbortsOnAnEmptyGridOrBlankTerms blanks it to test the empty case.
                 TakeOff().txtTotal.Text = "1234.56"
             End Sub)
        ' Reset after the UI setup, so state left by an earlier test's dialogs does not carry into
        ' this one.
        failure = Nothing
        seen = 0
        Return dir
    End Function

    ''' <summary>The rows that the report viewer shows under the data source's name.</summary>
    Private Function Shown(ByVal viewer As ReportViewer, ByVal name As String) As DataView
        ' First throws when no data source has that name, so a renamed source fails the test here
        ' instead of yielding no rows.
        Dim value = viewer.LocalReport.DataSources.First(Function(d) d.Name = name).Value
        ' Sources bound through a BindingSource expose a DataView as their List, while plain
        ' DataTables give their DefaultView. Either way callers index rows by position and columns
        ' by name.
        If TypeOf value Is BindingSource Then Return CType(CType(value, BindingSource).List, DataView)
        Return CType(value, DataTable).DefaultView
    End Function

    ''' <summary>When a window of type T shows (modal ones included), runs check on it and closes it.</summary>
    Private Sub WhenShown(Of T As Form)(ByVal check As Action(Of T))
        ' A Windows Forms timer ticks on the UI thread and keeps ticking inside a modal window's
        ' message loop. That is how the check reaches a dialog whose ShowDialog call has not yet
        ' returned.
        watch = New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler watch.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       ' Only a visible window matches, so a default instance that
                                       ' exists but is hidden is skipped until it shows.
                                       If TypeOf f Is T AndAlso f.Visible Then
                                           ' Stopped before the check, so a slow check or the
                                           ' close cannot let a later tick handle the same window
                                           ' a second time.
                                           watch.Stop()
                                           Try
                                               check(CType(f, T))
                                           Catch ex As Exception
                                               ' Stored rather than rethrown, since an exception
                                               ' escaping a tick handler would not reach the test
                                               ' method.
                                               failure = ex
                                           End Try
                                           seen += 1
                                           ' Closing ends the modal loop, which lets the
                                           ' PerformClick that opened the window return.
                                           f.Close()
                                           ' Handles one window per call; after the first match
                                           ' the timer is already stopped.
                                           Return
                                       End If
                                   Next
                               End Sub
        watch.Start()
    End Sub

    Private Sub Finish()
        ' watch is Nothing when no test in this instance called WhenShown. The stop runs on the UI
        ' thread, where the timer was created.
        If watch IsNot Nothing Then OnUi(Sub() watch.Stop())
        CloseAll()
    End Sub

    <Fact>
    Public Sub MaterialsSummaryShowsTheEstimateItsCustomerAndItsLines()
        MakeEstimate()
        Try
            OnUi(Sub()
                     ' Checked straight after the click without WhenShown, so this report's viewer
                     ' must already be filled when PerformClick returns.
                     TakeOff().mnuEstReport2.PerformClick()
                     Dim v = Global.Estimating_Lite.My.MyProject.Forms.MaterialReport2A.ReportViewer1
                     Assert.Equal("Rewire the barn", Shown(v, "estimateDataSet2_EstimateInfo")(0)("JobDescription"))
                     Assert.Equal("1 Mill Rd", Shown(v, "estimateDataSet1_CustomerInfo")(0)("CustomerAdress"))
                     Dim lines = Shown(v, "estimateDataSet3_EstimateDetail")
                     ' All three estimate lines are listed, including the assembly and section
                     ' summary lines.
                     Assert.Equal(3, lines.Count)
                     Assert.Equal("Copper Pipe", lines(0)("Description"))
                     Assert.Equal(25D, lines(0)("Totmat"))
                 End Sub)
        Finally
            Finish()
        End Try
    End Sub

    <Fact>
    Public Sub MaterialListShowsTheEstimatesLines()
        MakeEstimate()
        Try
            OnUi(Sub()
                     ' Armed before the click, because a modal report keeps PerformClick from
                     ' returning until the window is closed.
                     WhenShown(Of Form1)(Sub(f)
                                             Assert.Equal("Barn", Shown(f.ReportViewer1, "Estimate")(0)("JobName-Location"))
                                             Dim m = Shown(f.ReportViewer1, "Materials")
                                             Assert.Equal(3, m.Count)
                                             Assert.Equal("C-1", m(0)("Catalogno"))
                                             Assert.Equal(10.0, CDbl(m(0)("Qty")))
                                         End Sub)
                     TakeOff().ToolStripMenuItem8.PerformClick()
                 End Sub)
            ' Checked after OnUi returns, once the watcher has closed the report window and
            ' recorded any assertion failure.
            Assert.Null(failure)
            Assert.Equal(1, seen)
        Finally
            Finish()
        End Try
    End Sub

    <Fact>
    Public Sub AssemblyMaterialsListShowsThePartsOfTheEstimatesAssemblies()
        MakeEstimate()
        Try
            OnUi(Sub()
                     WhenShown(Of Form5)(Sub(f)
                                             Dim m = Shown(f.ReportViewer1, "Materials")
                                             Assert.Equal(2, m.Count)
                                             ' Each part row carries its assembly's name. The two
                                             ' parts of assembly 7 come in tag order, so Ball
                                             ' Valve is second.
                                             Assert.Equal("ASM: Pump Set", m(0)("Assembly"))
                                             Assert.Equal("Ball Valve", m(1)("Description"))
                                         End Sub)
                     TakeOff().ToolStripMenuItem10.PerformClick()
                 End Sub)
            Assert.Null(failure)
            Assert.Equal(1, seen)
        Finally
            Finish()
        End Try
    End Sub

    <Fact>
    Public Sub SectionsMaterialsListShowsThePartsOfTheEstimatesSections()
        MakeEstimate()
        Try
            OnUi(Sub()
                     WhenShown(Of Form8)(Sub(f)
                                             Dim m = Shown(f.ReportViewer1, "Materials")
                                             Assert.Equal(1, m.Count)
                                             ' The one section part, tied to its section by id# 3.
                                             Assert.Equal("SEC: Loft", m(0)("Section"))
                                             Assert.Equal("L-4", m(0)("Catalogno"))
                                         End Sub)
                     TakeOff().ToolStripMenuItem9.PerformClick()
                 End Sub)
            Assert.Null(failure)
            Assert.Equal(1, seen)
        Finally
            Finish()
        End Try
    End Sub

    <Fact>
    Public Sub SectionReportShowsEachSectionsLinesAndTotals()
        MakeEstimate()
        Try
            OnUi(Sub()
                     TakeOff().mnuPrintSec.PerformClick()
                     Dim v = Global.Estimating_Lite.My.MyProject.Forms.Form6.ReportViewer1
                     Dim lines = Shown(v, "SectionDetail")
                     Assert.Equal(1, lines.Count)
                     Assert.Equal("Lamp", lines(0)("Description"))
                     Assert.Equal("Bell Farm", lines(0)("CustomerName"))
                     Dim totals = Shown(v, "Totals")
                     Assert.Equal("SEC: Loft", totals(0)("Name"))
                     ' 9 is 3 lamps at 3 each, taken from the section's detail rows.
                     Assert.Equal(9.0, CDbl(totals(0)("Material")))
                 End Sub)
        Finally
            Finish()
        End Try
    End Sub

    ''' <summary>A UK company gets Form7UK, which is Form7's report.</summary>
    <Fact>
    Public Sub AssemblyReportShowsEachAssemblysLinesAndTotals()
        MakeEstimate()
        Try
            OnUi(Sub()
                     ' With "UK" the Assembly Report opens Form7UK. CountryCode is a module
                     ' global, so it stays set for later tests in the same process.
                     Module1.CountryCode = "UK"
                     TakeOff().mnuPrintASM.PerformClick()
                     Dim lines = Shown(Global.Estimating_Lite.My.MyProject.Forms.Form7UK.ReportViewer1, "DataTable1")
                     Assert.Equal(2, lines.Count)
                     Assert.Equal("Pump", lines(0)("Desc1"))
                     Assert.Equal("Pump and valve", lines(0)("Description"))
                     ' Assembly totals repeat on every part row: 40.5 is 30 + 10.5 material, and
                     ' 2.43 is 1.8 + 0.63 tax.
                     Assert.Equal(40.5D, lines(1)("ASMTotalMaterial"))
                     Assert.Equal(2.43D, lines(1)("ASMTotal Tax"))
                 End Sub)
        Finally
            Finish()
        End Try
    End Sub

    <Fact>
    Public Sub ProposalShowsCompanyCustomerJobTotalInWordsAndTerms()
        Dim dir = MakeEstimate()
        Try
            OnUi(Sub()
                     ' With lh False the Company source is expected;
                     ' ProposalOnLetterheadLeavesOutTheCompany sets it True and expects Company to
                     ' be absent.
                     Module1.lh = False
                     ' Prepared before the menu click, so it is in place when the click asks for
                     ' payment terms.
                     Fill("Net 30", "OK")
                     WhenShown(Of Proposal)(Sub(f)
                                                Dim v = f.ReportViewer1
                                                Assert.Equal("Oak Electric", Shown(v, "Company")(0)("CompanyName"))
                                                Assert.Equal("1 Mill Rd", Shown(v, "Customer")(0)("CustomerAdress"))
                                                Assert.Equal("Rewire the barn", Shown(v, "Job")(0)("JobDescription"))
                                                Assert.Equal("Permit by owner", Shown(v, "Job")(0)("Job Description1"))
                                                ' The report total shows whole dollars (1234), while
                                                ' the cents appear in the words as 56/100. The table
                                                ' still holds 1234.56, as the Scalar checks below
                                                ' confirm.
                                                Assert.Equal(1234D, Shown(v, "Total")(0)("EstTotal"))
                                                Assert.Equal("One Thousand Two Hundred Thirty Four Dollars and 56/100", Shown(v, "Total")(0)("nts"))
                                                Assert.Equal("Net 30", Shown(v, "Terms")(0)("terms"))
                                            End Sub)
                     TakeOff().mnuProposal.PerformClick()
                 End Sub)
            Assert.Null(failure)
            Assert.Equal(1, seen)
            ' The proposal writes the terms it was given back to the estimate's EstimateInfo row.
            Assert.Equal("Net 30", Scalar(dir & "estimate.mdb", "select terms from EstimateInfo where [JobID#] = 636"))
            Assert.Equal(1234.56, CDbl(Scalar(dir & "estimate.mdb", "select EstTotal from EstimateInfo where [JobID#] = 636")), 6)
        Finally
            Finish()
        End Try
    End Sub

    ''' <summary>On letterhead the company block is left out.</summary>
    <Fact>
    Public Sub ProposalOnLetterheadLeavesOutTheCompany()
        MakeEstimate()
        Try
            OnUi(Sub()
                     Module1.lh = True
                     WhenShown(Of Proposal)(Sub(f)
                                                Assert.DoesNotContain(f.ReportViewer1.LocalReport.DataSources, Function(d) d.Name = "Company")
                                                Assert.Equal("Bell Farm", Shown(f.ReportViewer1, "Customer")(0)("CustomerName"))
                                            End Sub)
                     ' Opened directly instead of through the menu, so no terms prompt is
                     ' involved.
                     Global.Estimating_Lite.My.MyProject.Forms.Proposal.ShowDialog()
                 End Sub)
            Assert.Null(failure)
            Assert.Equal(1, seen)
        Finally
            Finish()
        End Try
    End Sub

    ''' <summary>
    ''' An empty grid asks nothing; cancelled terms abort with a message before anything is
    ''' written or any proposal shows.
    ''' </summary>
    <Fact>
    Public Sub ProposalAbortsOnAnEmptyGridOrBlankTerms()
        Dim dir = MakeEstimate()
        Try
            OnUi(Sub()
                     ' Any PaymentTerms window fails the test through failure, because an empty
                     ' total must not ask for terms.
                     WhenShown(Of PaymentTerms)(Sub(f) Assert.Fail("terms asked"))
                     TakeOff().txtTotal.Text = ""
                     TakeOff().mnuProposal.PerformClick()
                     ' WhenShown overwrites watch, so this first watcher must be stopped here.
                     ' Otherwise it would keep polling next to the Proposal watcher, and Finish
                     ' could not stop it.
                     watch.Stop()
                     TakeOff().txtTotal.Text = "1234.56"
                     ' Cancel for the terms prompt, then OK for the message that follows it.
                     Answer("Cancel", "OK")
                     WhenShown(Of Proposal)(Sub(f) Assert.Fail("proposal shown"))
                     TakeOff().mnuProposal.PerformClick()
                 End Sub)
            Assert.Null(failure)
            ' Neither terms nor nts was written, and EstTotal stays 1234.56.
            Assert.Null(Scalar(dir & "estimate.mdb", "select terms from EstimateInfo where [JobID#] = 636"))
            Assert.Null(Scalar(dir & "estimate.mdb", "select nts from EstimateInfo where [JobID#] = 636"))
            Assert.Equal(1234.56, CDbl(Scalar(dir & "estimate.mdb", "select EstTotal from EstimateInfo where [JobID#] = 636")), 6)
        Finally
            Finish()
        End Try
    End Sub

    <Fact>
    Public Sub Number2StringWritesDollarsInWordsAndCentsAsHundredths()
        ' Cents are always two digits over 100: 20.05 gives 05/100 and 112000.4 gives 40/100. Zero
        ' is spelled out, and empty thousand groups are skipped, so 1000007 reads "One Million
        ' Seven".
        Assert.Equal("Zero Dollars and 00/100", Module1.Number2String(0D))
        Assert.Equal("Fifteen Dollars and 00/100", Module1.Number2String(15D))
        Assert.Equal("Twenty Dollars and 05/100", Module1.Number2String(20.05D))
        Assert.Equal("Two Thousand Thirteen Dollars and 99/100", Module1.Number2String(2013.99D))
        Assert.Equal("One Hundred Twelve Thousand Dollars and 40/100", Module1.Number2String(112000.4D))
        Assert.Equal("One Million Seven Dollars and 00/100", Module1.Number2String(1000007D))
    End Sub

End Class
