Imports Estimating_Lite

''' <summary>
''' The main window's own jobs: File > Set Up (company, default data source, print options,
''' country, taxes), the customer editor, Job Status Summary, Import/Export, Help and About.
''' </summary>
<Collection("UI")>
Public Class MainWindowTests

    ''' <summary>
    ''' Holds an exception caught by an OnDialog action. Click clears it before a menu click and
    ''' rethrows it afterwards, so a failed check inside a dialog fails the test even though the
    ''' dialog itself was closed so the click could return.
    ''' </summary>
    Private failure As Exception

    ''' <summary>
    ''' My.Forms gives back the same default instance on every call while it is not disposed.
    ''' CloseAll only hides this window, so every test here works on one ZalveNex object.
    ''' </summary>
    Private Function Main() As ZalveNex
        Return Global.Estimating_Lite.My.MyProject.Forms.ZalveNex
    End Function

    ''' <summary>Shows the main window; one hidden by an earlier test loads again (a new start).</summary>
    Private Sub ShowMain()
        ' Show on a window that was already created and then hidden does not raise Load again.
        ' OnLoad is invoked through reflection so the window's start-up reading of settings runs
        ' as at a new start.
        If Main().Created Then Main().GetType().GetMethod("OnLoad", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main(), New Object() {EventArgs.Empty})
        Main().Show()
    End Sub

    ''' <summary>
    ''' Works in the next shown form of type T (a dialog the program opens with ShowDialog); a
    ''' failed check is kept in failure and the form is closed so the program goes on.
    ''' </summary>
    Private Sub OnDialog(Of T As Form)(ByVal action As Action(Of T))
        ' A Windows Forms timer ticks through the UI thread's message loop. That loop keeps
        ' running inside ShowDialog, so the tick can find the dialog while the click that opened
        ' it has not yet returned; this is why OnDialog must be called before Click.
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                ' Only a visible instance counts, so a hidden default instance
                                ' left by an earlier test is not taken for the new dialog.
                                Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                If f Is Nothing Then Return
                                ' The timer is stopped before the action, so the action runs only
                                ' once even if it pumps messages, for example by pressing buttons
                                ' that show further boxes.
                                tm.Stop()
                                Try
                                    action(f)
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                ' Some actions close the form themselves by pressing its save
                                ' button. Otherwise the form is closed here so ShowDialog returns
                                ' and the menu click can finish.
                                If f.Visible Then f.Close()
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>
    ''' Filled by Reply with the text of each answered box in order, and cleared at the start of
    ''' every Reply.
    ''' </summary>
    Private said As New List(Of String)

    ''' <summary>As Harness.Answer, and keeps in said the text of each message box it answers.</summary>
    Private Sub Reply(ByVal ParamArray answers() As String)
        Dim queue As New Queue(Of String)(answers)
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 200}
        said.Clear()
        AddHandler tm.Tick, Sub()
                                ' The timer keeps ticking every 200 ms until every answer is used.
                                ' One Reply can therefore answer boxes raised by several menu
                                ' clicks in a row, as the two "OK" answers in the company test do.
                                If queue.Count = 0 Then tm.Stop() : Return
                                For Each f As Form In Application.OpenForms
                                    ' The first button on a modal form whose text, with the
                                    ' mnemonic "&" removed, starts with the next answer. Unlike
                                    ' Harness.Answer this match is case-sensitive.
                                    Dim b = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(x) f.Modal AndAlso x.Text.Replace("&", "").StartsWith(queue.Peek()))
                                    If b IsNot Nothing Then
                                        ' Reads a nonpublic instance field named msgbox_text by
                                        ' reflection. Forms without such a field are still
                                        ' answered but add nothing to said.
                                        Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                        If text IsNot Nothing Then said.Add(text.GetValue(f))
                                        queue.Dequeue()
                                        b.PerformClick()
                                        Return
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>
    ''' PerformClick runs the menu handler synchronously, including any modal dialog it opens, so
    ''' failure holds by then whatever OnDialog caught during that click.
    ''' </summary>
    Private Sub Click(ByVal item As ToolStripItem)
        failure = Nothing
        item.PerformClick()
        If failure IsNot Nothing Then Throw failure
    End Sub

    <Fact>
    Public Sub CompanyInfoAddsTheFirstRowWithTheChosenCodesThenEditsIt()
        Dim dir = NewDataFolder()
        ' Starts from an empty CompanyInfo table, so both menu choices below meet the no-company
        ' case.
        RunSql(dir & "estimate.mdb", "DELETE FROM CompanyInfo")
        Try
            OnUi(Sub()
                     ShowMain()
                     Reply("OK", "OK")
                     Click(Main().UKToolStripMenuItem)
                     Click(Main().mnuTaxMatLab)
                 End Sub)
            ' With no company row, both the country and the tax menu only show this message, and
            ' the count below shows neither writes a row.
            Assert.Equal(New String() {"SetUp Company Info First", "SetUp Company Info First"}, said.ToArray())
            Assert.Equal(0L, Scalar(dir & "estimate.mdb", "select count(*) from CompanyInfo"))
            OnUi(Sub()
                     ' With the table empty the company menu opens CompanyInformation. The row it
                     ' adds gets TaxCode TML and CountryCode UK, the choices clicked earlier that
                     ' wrote nothing at the time.
                     OnDialog(Of CompanyInformation)(Sub(f)
                                                         f.txtField(0).Text = "Acme Electric"
                                                         f.txtField(3).Text = "Ayr"
                                                         f.Command1.PerformClick()
                                                     End Sub)
                     Click(Main().mnuCompanyInfo)
                 End Sub)
            Assert.Equal("Acme Electric|Ayr|TML|UK", Scalar(dir & "estimate.mdb", "select CompanyName || '|' || CompanyCity || '|' || TaxCode || '|' || CountryCode from CompanyInfo"))
            OnUi(Sub()
                     ' Once a row exists the same menu opens CompanyInfoEditForm filled from that
                     ' row. The count of 1 afterwards shows a save updates it rather than adding a
                     ' second row.
                     OnDialog(Of CompanyInfoEditForm)(Sub(f)
                                                          Assert.Equal("Acme Electric", f.txtField(0).Text)
                                                          f.txtField(3).Text = "Troon"
                                                          f.Command1.PerformClick()
                                                      End Sub)
                     Click(Main().mnuCompanyInfo)
                 End Sub)
            Assert.Equal(1L, Scalar(dir & "estimate.mdb", "select count(*) from CompanyInfo"))
            Assert.Equal("Troon", Scalar(dir & "estimate.mdb", "select CompanyCity from CompanyInfo"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub PrintCountryAndTaxChoicesAreStoredAndReadBackAtTheNextStart()
        Dim dir = NewDataFolder()
        ' Starts from AU and TM so every choice clicked below is a change that must reach the
        ' database.
        RunSql(dir & "estimate.mdb", "UPDATE CompanyInfo SET CountryCode = 'AU', TaxCode = 'TM'")
        Try
            OnUi(Sub()
                     ShowMain()
                     Click(Main().mnuLetterhead)
                     Click(Main().mnuUSA)
                     Click(Main().mnuTaxMatLab)
                 End Sub)
            ' The paper choice goes to field1 of sossid in sosdft.mdb: 0 after Letterhead here, 1
            ' after PlainPaper below.
            Assert.Equal(0L, Scalar(dir & "sosdft.mdb", "select field1 from sossid"))
            Assert.Equal("USA|TML", Scalar(dir & "estimate.mdb", "select CountryCode || '|' || TaxCode from CompanyInfo"))
            OnUi(Sub()
                     ' This ShowMain reruns Load, so the check marks asserted next come from the
                     ' stored values and not from the clicks before.
                     ShowMain()
                     Assert.True(Main().mnuLetterhead.Checked And Main().mnuUSA.Checked And Main().mnuTaxMatLab.Checked)
                     Assert.False(Main().mnuPlainPaper.Checked Or Main().mnuAU.Checked Or Main().mnuTaxMat.Checked)
                     Click(Main().mnuPlainPaper)
                     Click(Main().mnuTaxMat)
                 End Sub)
            Assert.Equal(1L, Scalar(dir & "sosdft.mdb", "select field1 from sossid"))
            Assert.Equal("TM", Scalar(dir & "estimate.mdb", "select TaxCode from CompanyInfo"))
            ' Choosing plain paper also clears the shared flag Module1.lh.
            Assert.False(Module1.lh)
            OnUi(Sub()
                     Click(Main().CAToolStripMenuItem)
                     ' Unchecking CA by hand leaves only the stored country to restore the mark
                     ' when Load runs again.
                     Main().CAToolStripMenuItem.Checked = False ' as the window of a new start
                     ShowMain()
                     Assert.True(Main().CAToolStripMenuItem.Checked)
                 End Sub)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SelectDefaultDatasourceStoresTheChosenFileForTheNextStart()
        Dim dir = NewDataFolder()
        ' A copy of Default.est gives a second valid data source for the file dialog to pick.
        IO.File.Copy(dir & "Default.est", dir & "Second.est")
        Try
            OnUi(Sub()
                     ShowMain()
                     ' Harness.Fill waits for the modal file dialog the menu opens, types the path
                     ' into its DropDown combo box and presses Open.
                     Fill(dir & "Second.est", "Open")
                     Click(Main().mnuDftDS)
                 End Sub)
            Assert.Equal("Second.est|" & dir & "Second.est", Scalar(dir & "estimate.mdb", "select FileName || '|' || Path from defaults"))
            Assert.Equal(dir & "Second.est", Module1.datapath)
            ' Clearing datapath makes the next assert prove that Load reads the path back from the
            ' defaults table.
            Module1.datapath = ""
            OnUi(Sub() ShowMain())
            Assert.Equal(dir & "Second.est", Module1.datapath)
            Assert.Equal("Second.est", Module1.datasrc)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub CustomerEditorAddsEditsAndDeletesCustomers()
        Dim dir = NewDataFolder()
        Try
            OnUi(Sub()
                     ShowMain()
                     ' Each cmdSave is followed by a check through the list. Selecting "Bell Farm"
                     ' loads its stored city into txtField(3), which is why "Ayr" is expected
                     ' before the edit.
                     OnDialog(Of EstCustomerEdit)(Sub(f)
                                                      f.txtField(0).Text = "Bell Farm"
                                                      f.txtField(3).Text = "Ayr"
                                                      f.cmdSave.PerformClick()
                                                      f.cmdNew.PerformClick()
                                                      f.txtField(0).Text = "Cole Mill"
                                                      f.cmdSave.PerformClick()
                                                      f.lstCustomers.SelectedItem = "Bell Farm"
                                                      Assert.Equal("Ayr", f.txtField(3).Text)
                                                      f.txtField(3).Text = "Troon"
                                                      f.cmdSave.PerformClick()
                                                      f.lstCustomers.SelectedItem = "Cole Mill"
                                                      ' Queued inside the dialog on the UI thread; its
                                                      ' timer ticks in the dialog's loop and answers the
                                                      ' delete confirmation with Yes.
                                                      Answer("Yes")
                                                      f.cmdDelete.PerformClick()
                                                      Assert.Equal(New String() {"Bell Farm"}, f.lstCustomers.Items.Cast(Of String)().ToArray())
                                                      f.cmdClose.PerformClick()
                                                  End Sub)
                     Click(Main().mnuEditEstCustomers)
                 End Sub)
            ' group_concat over one remaining row gives one "name|city" pair; a deleted or
            ' duplicated customer would show up here.
            Assert.Equal("Bell Farm|Troon", Scalar(dir & "estimate.mdb", "select group_concat(CustomerName || '|' || CustomerCity) from CustomerInfo"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub JobStatusSummaryListsTheEstimates()
        Dim dir = NewDataFolder()
        ' JobID# is left to the database; the expected rows come out as 636 and 637, in insert
        ' order.
        RunSql(dir & "estimate.mdb", "INSERT INTO EstimateInfo (CustomerName, [Date], [JobName-Location], EstTotal) VALUES ('Bell Farm', '2011-09-06 00:00:00', 'Barn', 120.5), ('Cole Mill', '2011-09-07 00:00:00', 'Mill', 80)")
        Try
            Dim rows As String = ""
            OnUi(Sub()
                     ShowMain()
                     OnDialog(Of JobStatusSummary)(Sub(f)
                                                       For Each item As ListViewItem In f.ListView1.Items
                                                           ' Sub-item 1 holds the customer and sub-item 3 the
                                                           ' job name; sub-item 2 is not compared.
                                                           rows &= item.Text & " " & item.SubItems(1).Text & " " & item.SubItems(3).Text & ";"
                                                       Next
                                                   End Sub)
                     Click(Main().menJobSummary)
                 End Sub)
            Assert.Equal("636 Bell Farm Barn;637 Cole Mill Mill;", rows)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ExportAssemblysDataSourceAndCustomersWriteTheirFiles()
        Dim dir = NewDataFolder()
        RunSql(dir & "estimate.mdb", "INSERT INTO AssemblyInfo (Name, Description) VALUES ('Outlet', 'Duplex outlet'); INSERT INTO AssemblyDetail (Tag, Description, Qty, [job id]) VALUES (1, 'Box', 1, 1)")
        RunSql(dir & "Default.est", "INSERT INTO items (Tag, Catalogno, Description, SectionNumber, SectionName) VALUES (1, 'C-1', 'Copper Pipe', 1, 'Plumbing')")
        Try
            OnUi(Sub()
                     ShowMain()
                     ' With no customers, the customer export only shows this message, and the
                     ' file check below shows it writes nothing.
                     Reply("OK")
                     Click(Main().ConvertCustomerDataToolStripMenuItem)
                 End Sub)
            Assert.Equal("No Customer Info Found.", said.Single())
            Assert.False(IO.File.Exists(dir & "customers.xml"))
            RunSql(dir & "estimate.mdb", "INSERT INTO CustomerInfo (CustomerName) VALUES ('Bell Farm')")
            OnUi(Sub()
                     ' Each of the three exports shows a save dialog and then a message box, so
                     ' the answers go Save, OK three times. "Save" matches the dialog's button by
                     ' prefix, not as a "file:" answer.
                     Answer("Save", "OK", "Save", "OK", "Save", "OK")
                     Click(Main().ConvertAssemblsToolStripMenuItem)
                     Click(Main().ConvertDataSourceToolStripMenuItem)
                     Click(Main().ConvertCustomerDataToolStripMenuItem)
                 End Sub)
            Dim axl As New DataSet
            ' AI.axl is DataSet XML holding both an AssemblyInfo and an AssemblyDetail table.
            axl.ReadXml(dir & "AI.axl")
            Assert.Equal("Outlet", axl.Tables("AssemblyInfo").Rows(0)("Name"))
            Assert.Equal("Box", axl.Tables("AssemblyDetail").Rows(0)("Description"))
            Assert.Contains("Copper Pipe", IO.File.ReadAllText(dir & "datasource.xml"))
            Assert.Contains("Bell Farm", IO.File.ReadAllText(dir & "customers.xml"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ExportedEstimateImportsAsANewEstimateWithinTheSharewareLimit()
        Dim dir = NewDataFolder()
        RunSql(dir & "estimate.mdb", "INSERT INTO CustomerInfo (CustomerName, CustomerCity) VALUES ('Bell Farm', 'Ayr'); " &
               "INSERT INTO EstimateInfo (CustomerName, [Date], [JobName-Location], EstTotal) VALUES ('Bell Farm', '2011-09-06 00:00:00', 'Barn', 120.5); " &
               "INSERT INTO EstimateDetail (Tag, Description, Qty, Matcost, [job id]) VALUES (1, 'Copper Pipe', 10, 2.5, 636), (2, 'ASM: Outlet', 1, 12, 636); " &
               "INSERT INTO EstAsmInfo (Name, jobid) VALUES ('ASM: Other job', 1), ('ASM: Outlet', 636); " &
               "INSERT INTO EstAssemblyDetail (Tag, Description, [job id]) VALUES (1, 'Box', 2)")
        Try
            OnUi(Sub()
                     ShowMain()
                     ' The job number is typed into the InputBox first, then the save dialog and
                     ' the closing box are answered.
                     Fill("636", "OK")
                     Answer("Save", "OK")
                     Click(Main().PCPocketPCToolStripMenuItem)
                 End Sub)
            Assert.True(IO.File.Exists(dir & "Est636.xst"))
            ' Imported where the customer is unknown.
            RunSql(dir & "estimate.mdb", "DELETE FROM CustomerInfo")
            ' The customer was deleted just before, so the city found after the import can only
            ' come from the exported file.
            OnUi(Sub()
                     Fill(dir & "Est636.xst", "Open")
                     Reply("OK")
                     Click(Main().PocketPCPCToolStripMenuItem)
                 End Sub)
            Assert.StartsWith("Estimate Converted", said.Single())
            ' The import becomes a new estimate, numbered 637 after the existing 636, keeping the
            ' customer, the job name and the total of 120.5.
            Assert.Equal("Bell Farm|Barn|120.5", Scalar(dir & "estimate.mdb", "select CustomerName || '|' || [JobName-Location] || '|' || EstTotal from EstimateInfo where [JobID#] = 637"))
            Assert.Equal("Copper Pipe,ASM: Outlet", Scalar(dir & "estimate.mdb", "select group_concat(Description) from (select Description from EstimateDetail where [job id] = 637 order by Tag)"))
            ' Joins an assembly header to its detail lines through d.[job id] = a.[ID#]. The
            ' imported "ASM: Outlet" header for job 637 must have its Box line re-linked this way.
            Assert.Equal("Box", Scalar(dir & "estimate.mdb", "select d.Description from EstAsmInfo a join EstAssemblyDetail d on d.[job id] = a.[ID#] where a.jobid = 637 and a.Name = 'ASM: Outlet'"))
            Assert.Equal("Ayr", Scalar(dir & "estimate.mdb", "select CustomerCity from CustomerInfo where CustomerName = 'Bell Farm'"))
            ' Over 15 estimates the shareware version imports no more.
            RunSql(dir & "estimate.mdb", "INSERT INTO EstimateInfo ([JobID#], CustomerName) VALUES (651, 'Cole Mill')")
            ' With an estimate numbered 651 added, the import is refused: the message reports 16
            ' estimates and the count stays at 3.
            OnUi(Sub()
                     Fill(dir & "Est636.xst", "Open")
                     Reply("OK")
                     Click(Main().PocketPCPCToolStripMenuItem)
                 End Sub)
            Assert.StartsWith("You have created 16 Estimates.", said.Single())
            Assert.Equal(3L, Scalar(dir & "estimate.mdb", "select count(*) from EstimateInfo"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub HelpAndAboutShowTheirWindows()
        NewDataFolder()
        Try
            OnUi(Sub()
                     ShowMain()
                     Click(Main().mnuAboutDataSources)
                     ' HelpForm is one default instance reused by both help items; its title
                     ' carries the name of the rtf file it shows.
                     Dim help = Global.Estimating_Lite.My.MyProject.Forms.HelpForm
                     Assert.True(help.Visible)
                     Assert.Equal("ZalveNex Help - Datasources.rtf", help.Text)
                     Click(Main().mnuQuickStart)
                     Assert.Equal("ZalveNex Help - QuickStart.rtf", help.Text)
                     Click(Main()._AboutControl_2)
                     Assert.True(Global.Estimating_Lite.My.MyProject.Forms.CopyrightForm.Visible)
                 End Sub)
        Finally
            CloseAll()
        End Try
    End Sub

End Class
