Imports Estimating_Lite

''' <summary>
''' DataSources menu: the data source maintenance window (TV3) with its tree, detail boxes and group
''' revisions (GroupModificationForm), Create New (DataSourceName), Convert (ConvertTables with
''' DefineDataRelationships) and Update (UpdateDataSourceForm).
''' </summary>
<Collection("UI")>
Public Class DataSourceTests

    ''' <summary>
    ''' My.Forms returns the same default instance until it is disposed, and a new one after that.
    ''' </summary>
    Private Function Main() As ZalveNex
        Return Global.Estimating_Lite.My.MyProject.Forms.ZalveNex
    End Function

    Private Function TV() As TV3
        Return Global.Estimating_Lite.My.MyProject.Forms.TV3
    End Function

    Private Sub ShowMain()
        ' Created is true once the window handle exists. Load fires only on a form's first
        ' showing, so OnLoad is run again to make the Load handlers reread their paths from this
        ' test's data folder before Show.
        If Main().Created Then Raise(Main(), "OnLoad", EventArgs.Empty)
        Main().Show()
    End Sub

    Private Sub Raise(ByVal c As Object, ByVal method As String, ByVal e As EventArgs)
        ' The method is found by name whatever its access and called with the single argument e;
        ' the protected OnX methods raise the control's events, so the form's own handlers run.
        Dim m = c.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        m.Invoke(c, New Object() {e})
    End Sub

    ''' <summary>
    ''' Types file into the file dialog once it shows (Mono's dialog is a modal form; its file name
    ''' box and Open button are the dialog's fileNameComboBox and openSaveButton) and presses Open.
    ''' </summary>
    Private Sub PickFile(ByVal dialog As FileDialog, ByVal file As String)
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim box = CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox)
        Dim ok = CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button)
        ' The dialog is modal, and the click that opens it does not return while it is open, so a
        ' timer is armed beforehand; its ticks run inside the dialog's message loop every 200 ms.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' The tick waits until the dialog's form exists and is visible, so
                               ' PickFile can be called before the click that shows the dialog.
                               If box.FindForm() Is Nothing OrElse Not box.FindForm().Visible Then Return
                               ' The timer is stopped first, so a later showing of the same
                               ' FileDialog is not filled by it.
                               t.Stop()
                               box.Text = file
                               ok.PerformClick()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>A data source of two sections: loose items, a subsection and two groups in the first.</summary>
    Private Function Seed() As String
        Dim dir = NewDataFolder()
        ' Electrical is section 1, with two loose wires, Boxes as subsection 1, Fixtures in group
        ' Lighting and Breakers in group Panels; Plumbing is section 2, with two loose items.
        ' Every markup is 10 except Copper Pipe's 20, every tax is 6, and there are 8 rows.
        RunSql(dir & "Default.est", "INSERT INTO items (Tag, Mfr, Catalogno, Description, Unit, Matcost, Labrate, Tax, SectionNumber, SectionName, Markup, SubSectionNumber, SubSectionName, subtag, GroupNumber, GroupName, GroupTag) VALUES " &
               "(1, 'GE', 'W12', 'Wire 12ga', 'ft', 0.5, 0.1, 6, 1, 'Electrical', 10, NULL, NULL, NULL, NULL, NULL, NULL)," &
               "(2, 'GE', 'W14', 'Wire 14ga', 'ft', 0.4, 0.1, 6, 1, 'Electrical', 10, NULL, NULL, NULL, NULL, NULL, NULL)," &
               "(3, 'RC', 'B4', 'Box 4in', 'ea', 2, 0.5, 6, 1, 'Electrical', 10, 1, 'Boxes', 1, NULL, NULL, NULL)," &
               "(4, 'RC', 'B2', 'Box 2in', 'ea', 1.5, 0.5, 6, 1, 'Electrical', 10, 1, 'Boxes', 2, NULL, NULL, NULL)," &
               "(5, 'LT', 'F1', 'Troffer', 'ea', 80, 1, 6, 1, 'Electrical', 10, 2, 'Fixtures', 1, 1, 'Lighting', 1)," &
               "(6, 'SQ', 'BR20', 'Breaker 20A', 'ea', 9, 0.3, 6, 1, 'Electrical', 10, 3, 'Breakers', 1, 2, 'Panels', 1)," &
               "(7, 'AC', 'P1', 'Copper Pipe', 'ft', 2.5, 0.5, 6, 2, 'Plumbing', 20, NULL, NULL, NULL, NULL, NULL, NULL)," &
               "(8, 'AC', 'V1', 'Ball Valve', 'ea', 12, 1.5, 6, 2, 'Plumbing', 10, NULL, NULL, NULL, NULL, NULL, NULL)")
        Return dir
    End Function

    ''' <summary>DataSources > Edit Existing DataSource, picking the given .est.</summary>
    Private Sub OpenTV3(ByVal file As String)
        OnUi(Sub()
                 ShowMain()
                 ' The file is armed before the menu click that shows the dialog.
                 PickFile(TV().OpenFileDialog1, file)
                 Main().mnuDSExisting.PerformClick()
             End Sub)
    End Sub

    Private Function Node(ByVal ParamArray path() As String) As TreeNode
        Dim n As TreeNode = TV().TreeView3.Nodes(0)
        For Each p In path
            ' Each level is expanded before its children are searched. First throws if no child
            ' has the text, and with equal texts the first match wins.
            n.Expand()
            n = n.Nodes.Cast(Of TreeNode)().First(Function(x) x.Text = p)
        Next
        Return n
    End Function

    ''' <summary>Runs act on the first visible modal T once it shows (T Form: a plain Form, as the InputBox is).</summary>
    Private Sub OnModal(Of T As Form)(ByVal act As Action(Of T))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       ' Modal and Visible pick out the dialog now shown. For T =
                                       ' Form only a form of exactly that type matches, so a plain
                                       ' InputBox is found but none of the program's own forms.
                                       If f.Modal AndAlso f.Visible AndAlso TypeOf f Is T AndAlso (GetType(T) IsNot GetType(Form) OrElse f.GetType() Is GetType(Form)) Then
                                           ' The timer stops before act runs, because act may
                                           ' press a button that opens another modal form, and the
                                           ' tick would otherwise fire again inside it.
                                           timer.Stop()
                                           act(CType(f, T))
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Types value into the next InputBox and presses OK.</summary>
    Private Sub InputText(ByVal value As String)
        OnModal(Of Form)(Sub(f)
                             ' This takes the first text box and the first button whose caption,
                             ' with access-key ampersands removed, starts with OK.
                             AllControls(f).OfType(Of TextBox)().First().Text = value
                             AllControls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "").StartsWith("OK")).PerformClick()
                         End Sub)
    End Sub

    ''' <summary>Enters value in the next GroupModificationForm (decrease ticks "Decrease") and presses OK, or Cancel.</summary>
    Private Sub Revise(ByVal value As String, Optional ByVal decrease As Boolean = False, Optional ByVal cancel As Boolean = False)
        OnModal(Of GroupModificationForm)(Sub(f)
                                              f.txtValue.Text = value
                                              ' With Decrease unticked, the value is applied as an
                                              ' increase.
                                              f.optSubtract.Checked = decrease
                                              ' Command2 is Cancel and Command1 is OK.
                                              If cancel Then f.Command2.PerformClick() Else f.Command1.PerformClick()
                                          End Sub)
    End Sub

    Private Function Items(ByVal file As String, ByVal where As String) As Object
        ' where is pasted into the SQL as written; "1" counts every row.
        Return Scalar(file, "select count(*) from items where " & where)
    End Function

    <Fact>
    Public Sub CreateNewDataSourceMakesAnEstFileThatTV3SeedsWithItsFirstItem()
        Dim dir = NewDataFolder()
        Try
            OnUi(Sub()
                     ShowMain()
                     ' The name window and the file dialog are both armed before mnuDSNew, which
                     ' shows them in turn.
                     OnModal(Of DataSourceName)(Sub(f)
                                                    f.txtName.Text = "Electric 2024"
                                                    f.Command1.PerformClick()
                                                End Sub)
                     PickFile(TV().OpenFileDialog1, dir & "Electric 2024.est")
                     Main().mnuDSNew.PerformClick()
                     ' The root node is the file name, and a new file is seeded with one section
                     ' holding Item1.
                     Assert.Equal("Electric 2024.est", TV().TreeView3.Nodes(0).Text)
                     Assert.Equal("Item1", Node("Section/Catagory1", "Item1").Text)
                 End Sub)
            Assert.Equal(1L, Items(dir & "Electric 2024.est", "Description = 'Item1' and SectionNumber = 1"))
            ' A new .est gets the full items table of 19 columns and becomes the default in
            ' estimate.mdb.
            Assert.Equal(19L, Scalar(dir & "Electric 2024.est", "select count(*) from pragma_table_info('items')"))
            Assert.Equal(dir & "Electric 2024.est", Scalar(dir & "estimate.mdb", "select Path from defaults"))
            ' Deleting the only item of the only section takes the section node with it.
            OnUi(Sub()
                     TV().TreeView3.SelectedNode = Node("Section/Catagory1", "Item1")
                     Answer("Yes")
                     TV().mnuDeleteHighlight.PerformClick()
                     ' Item1 was the only item of the only section, so the section node goes with
                     ' it.
                     Assert.Equal(0, TV().TreeView3.Nodes(0).Nodes.Count)
                 End Sub)
            Assert.Equal(0L, Items(dir & "Electric 2024.est", "1"))
            ' A default whose file name is longer than 30 characters stays the default at the next start.
            Dim longName = dir & "Commercial Electrical Price List 2024.est"
            IO.File.Copy(dir & "Electric 2024.est", longName)
            RunSql(dir & "estimate.mdb", "update defaults set Path = ?", longName)
            ' ShowMain reruns the main window's Load, which reads the default path again.
            OnUi(Sub() ShowMain())
            Assert.Equal(longName, Scalar(dir & "estimate.mdb", "select Path from defaults"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub TV3AddsSectionsSubsectionsGroupsItemsAndSpaces()
        Dim dir = Seed()
        Try
            OpenTV3(dir & "Default.est")
            OnUi(Sub()
                     TV().TreeView3.SelectedNode = Node("Plumbing")
                     TV().mnuAddSubSection.PerformClick()
                     TV().TreeView3.SelectedNode = Node("Plumbing")
                     ' MenuItem1 on a section adds a group, which comes with a subsection numbered
                     ' 2, after SubSection1, and an item of its own.
                     TV().MenuItem1.PerformClick()
                     TV().TreeView3.SelectedNode = Node("Plumbing", "Copper Pipe")
                     ' Add Item puts "item" loose in Copper Pipe's section, Add Space adds a " "
                     ' line with no description, and Add Section adds a third section seeded with
                     ' Item1.
                     TV().mnuAddItem.PerformClick()
                     TV().mnuAddSpace.PerformClick()
                     TV().mnuAddSection.PerformClick()
                     Assert.Equal("item", Node("Plumbing", "SubSection1", "item").Text)
                     Assert.Equal("item", Node("Plumbing", "Group1", "SubSection2", "item").Text)
                     ' New loose lines follow the seeded items, and the subsection and group
                     ' follow the loose lines.
                     Assert.Equal(New String() {"Copper Pipe", "Ball Valve", "item", " ", "SubSection1", "Group1"}, Node("Plumbing").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                     Assert.Equal("Item1", Node("Section/Category3", "Item1").Text)
                     ' The 8 seeded items plus the 5 added make 13: the subsection's item, the
                     ' group's item, the loose item, the space and the new section's Item1.
                     Assert.Equal("13 Items In DataSource", TV().Label6.Text)
                 End Sub)
            Dim est = dir & "Default.est"
            Assert.Equal(1L, Items(est, "SectionNumber = 2 and SubSectionNumber = 1 and SubSectionName = 'SubSection1' and GroupNumber is null and Description = 'item'"))
            Assert.Equal(1L, Items(est, "SectionNumber = 2 and SubSectionNumber = 2 and GroupNumber = 1 and GroupName = 'Group1' and Description = 'item'"))
            Assert.Equal(1L, Items(est, "SectionNumber = 2 and SubSectionNumber is null and Description = 'item'"))
            ' The space line is stored as a row whose Description is null.
            Assert.Equal(1L, Items(est, "SectionNumber = 2 and Description is null"))
            Assert.Equal(1L, Items(est, "SectionNumber = 3 and SectionName = 'Section/Category3' and Description = 'item1'"))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>Edits a node's label in the tree's edit box, as typing a new name there does.</summary>
    Private Sub Rename(ByVal n As TreeNode, ByVal text As String)
        n.BeginEdit()
        ' While a label is edited, the tree view holds a TextBox child, which is filled here as
        ' typing would fill it; EndEdit(False) commits the text rather than cancelling it.
        TV().TreeView3.Controls.OfType(Of TextBox)().First().Text = text
        n.EndEdit(False)
    End Sub

    <Fact>
    Public Sub TV3EditsAnItemInTheDetailBoxesAndRenamesByLabelEdit()
        Dim dir = Seed()
        Try
            OpenTV3(dir & "Default.est")
            OnUi(Sub()
                     Dim tree = TV().TreeView3
                     tree.SelectedNode = Node("Electrical", "Lighting", "Fixtures", "Troffer")
                     ' A double-click on an item opens its detail boxes for editing.
                     Raise(tree, "OnDoubleClick", EventArgs.Empty)
                     Assert.False(TV().txtMatCost.ReadOnly)
                     TV().txtMatCost.Text = "95.5"
                     ' The box is stored when it loses focus, so Leave is raised after each
                     ' change.
                     Raise(TV().txtMatCost, "OnLeave", EventArgs.Empty)
                     TV().txtUnit.Text = "pr"
                     Raise(TV().txtUnit, "OnLeave", EventArgs.Empty)
                     ' In the resale box, 95.5 with the 10 percent markup is 95.5 × 1.1 = 105.05.
                     Assert.Equal("105.05", TV().TextBox2.Text)
                     Rename(tree.SelectedNode, "LED Troffer")
                     ' Renaming a section changes the SectionName of each of its items, both
                     ' Plumbing rows here.
                     Rename(Node("Plumbing"), "Piping")
                     Assert.Equal("LED Troffer", Node("Electrical", "Lighting", "Fixtures", "LED Troffer").Text)
                     Assert.Equal("Ball Valve", Node("Piping", "Ball Valve").Text)
                 End Sub)
            Assert.Equal(1L, Items(dir & "Default.est", "Description = 'LED Troffer' and Matcost = 95.5 and Unit = 'pr'"))
            Assert.Equal(2L, Items(dir & "Default.est", "SectionName = 'Piping'"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub TV3DeletesTheHighlightedItemButNotASection()
        Dim dir = Seed()
        Try
            OpenTV3(dir & "Default.est")
            OnUi(Sub()
                     TV().TreeView3.SelectedNode = Node("Electrical", "Wire 14ga")
                     Answer("Yes")
                     TV().mnuDeleteHighlight.PerformClick()
                     ' After Yes, Wire 14ga is gone, leaving the other loose wire, the subsection
                     ' and the two groups.
                     Assert.Equal(New String() {"Wire 12ga", "Boxes", "Lighting", "Panels"}, Node("Electrical").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                     TV().TreeView3.SelectedNode = Node("Plumbing")
                     Answer("OK")
                     ' A section cannot be deleted this way; its message is answered OK and
                     ' Plumbing stays.
                     TV().mnuDeleteHighlight.PerformClick()
                 End Sub)
            ' Seven of the eight seeded rows remain.
            Assert.Equal(7L, Items(dir & "Default.est", "1"))
            Assert.Equal(0L, Items(dir & "Default.est", "Description = 'Wire 14ga'"))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>Drops source on target as TreeView3_DragDrop gets it (ItemDrag with Ctrl sets sourcenode1).</summary>
    Private Sub Drop(ByVal source As TreeNode, ByVal target As TreeNode)
        Dim tree = TV().TreeView3
        ' TreeView3_DragDrop moves the node held in sourcenode1, which ItemDrag sets only with
        ' Ctrl; N_A is cleared as well before the drop.
        Module1.sourcenode1 = source
        Module1.N_A = False
        ' DragEventArgs carries screen coordinates, so a point 2 pixels inside the target's bounds
        ' is converted from tree to screen coordinates.
        Dim p = tree.PointToScreen(New Drawing.Point(target.Bounds.X + 2, target.Bounds.Y + 2))
        ' The key state is 0, and Move is both the allowed and the chosen effect.
        Raise(tree, "OnDragDrop", New DragEventArgs(New DataObject(source), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    <Fact>
    Public Sub TV3RearrangesItemsGroupsAndSectionsByDragAndDrop()
        Dim dir = Seed()
        Dim est = dir & "Default.est"
        Try
            OpenTV3(est)
            OnUi(Sub()
                     Drop(Node("Plumbing", "Ball Valve"), Node("Plumbing", "Copper Pipe"))
                     ' An item dropped on a sibling goes before that sibling, and the tags follow
                     ' the new order.
                     Assert.Equal(New String() {"Ball Valve", "Copper Pipe"}, Node("Plumbing").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                 End Sub)
            Assert.True(CDbl(Scalar(est, "select Tag from items where Description = 'Ball Valve'")) < CDbl(Scalar(est, "select Tag from items where Description = 'Copper Pipe'")))
            OnUi(Sub()
                     Drop(Node("Electrical", "Panels"), Node("Electrical", "Lighting"))
                     ' Groups move the same way: Panels goes before Lighting, and the group
                     ' numbers follow, with Breaker 20A in group 1 and Troffer in group 2.
                     Assert.Equal(New String() {"Wire 12ga", "Wire 14ga", "Boxes", "Panels", "Lighting"}, Node("Electrical").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                     Assert.Equal("Troffer", Node("Electrical", "Lighting", "Fixtures", "Troffer").Text)
                 End Sub)
            Assert.Equal(1L, Scalar(est, "select GroupNumber from items where Description = 'Breaker 20A'"))
            Assert.Equal(2L, Scalar(est, "select GroupNumber from items where Description = 'Troffer'"))
            ' Dropping one section on the other swaps their numbers, so Plumbing becomes 1 and
            ' Electrical 2.
            OnUi(Sub() Drop(Node("Plumbing"), Node("Electrical")))
            Assert.Equal(1L, Scalar(est, "select SectionNumber from items where Description = 'Copper Pipe'"))
            Assert.Equal(2L, Scalar(est, "select SectionNumber from items where Description = 'Troffer'"))
            ' An item moved out of its subsection gets a number of its own in the section.
            OnUi(Sub() Drop(Node("Electrical", "Boxes", "Box 2in"), Node("Electrical")))
            Assert.Null(Scalar(est, "select SubSectionNumber from items where Description = 'Box 2in'"))
            ' The self-join counts pairs of rows in one section that share a Tag; 0 means the
            ' moved Box 2in got a Tag that no other item in its section has.
            Assert.Equal(0L, Scalar(est, "select count(*) from items a join items b on a.SectionNumber = b.SectionNumber and a.Tag = b.Tag and a.rowid < b.rowid"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub TV3GroupRevisionsSetMarkupsCostsAndTaxesUnderTheSelectedNode()
        Dim dir = Seed()
        Dim est = dir & "Default.est"
        Try
            OpenTV3(est)
            OnUi(Sub()
                     TV().TreeView3.SelectedNode = Node("Plumbing")
                     ' Group revisions are enabled with a section selected and disabled with an
                     ' item, as checked at the end.
                     Assert.True(TV().mnuGroupRevisions.Enabled)
                     Revise("25")
                     ' Markup 25 is set on both Plumbing items.
                     TV().mnuMarkup.PerformClick()
                     TV().TreeView3.SelectedNode = Node("Electrical", "Lighting")
                     Revise("10", decrease:=True)
                     ' A decrease of 10 lowers the cost of each item under Lighting by 10 percent,
                     ' so Troffer goes from 80 to 80 × 0.9 = 72; Breaker 20A, under Panels, stays
                     ' at 9.
                     TV().mnuMatPricing.PerformClick()
                     TV().TreeView3.SelectedNode = Node("Electrical", "Boxes")
                     Revise("8")
                     ' Tax 8 goes to the two boxes of the subsection Boxes.
                     TV().mnutaxrevision.PerformClick()
                     TV().TreeView3.SelectedNode = Node("Electrical")
                     Revise("99", cancel:=True)
                     ' Cancel leaves all six Electrical markups at 10.
                     TV().mnuMarkup.PerformClick()
                     TV().TreeView3.SelectedNode = Node("Electrical", "Wire 12ga")
                     Assert.False(TV().mnuGroupRevisions.Enabled)
                 End Sub)
            Assert.Equal(2L, Items(est, "SectionNumber = 2 and Markup = 25"))
            Assert.Equal(72.0, CDbl(Scalar(est, "select Matcost from items where Description = 'Troffer'")), 6)
            Assert.Equal(9.0, CDbl(Scalar(est, "select Matcost from items where Description = 'Breaker 20A'")), 6)
            Assert.Equal(2L, Items(est, "Tax = 8"))
            Assert.Equal(6L, Items(est, "SectionNumber = 1 and Markup = 10"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub TV3ViewFontsAreStoredAndHelpAndExitWork()
        Dim dir = Seed()
        Try
            OpenTV3(dir & "Default.est")
            OnUi(Sub()
                     TV().mnuLargeFnt.PerformClick()
                     ' Large fonts set the tree's font to 8 points.
                     Assert.Equal(8.0F, TV().TreeView3.Font.Size)
                     TV().mnuSmallFnt.PerformClick()
                     TV().mnuHelp.PerformClick()
                     Assert.True(Global.Estimating_Lite.My.MyProject.Forms.HelpForm.Visible)
                     ' Exit closes TV3, and the last font choice, Small Fonts at 6, is stored in
                     ' sosdft.mdb.
                     TV().mnuExit.PerformClick()
                     Assert.False(Application.OpenForms.OfType(Of TV3)().Any())
                 End Sub)
            Assert.Equal("Small Fonts", Scalar(dir & "sosdft.mdb", "select FontName from fonts"))
            Assert.Equal(6L, Scalar(dir & "sosdft.mdb", "select FontSize from fonts"))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>A vendor's price list: an Access (here SQLite) file with a table of three rows.</summary>
    Private Sub Vendor(ByVal dir As String)
        ' The file has two Hardware rows and one Masonry row; in the conversion tests the Category
        ' column becomes the section name.
        RunSql(dir & "vendor.mdb", "CREATE TABLE pricelist (Vendor TEXT, PartNo TEXT, Descr TEXT, UOM TEXT, Cost NUMERIC, Hours NUMERIC, Category TEXT);" &
               "INSERT INTO pricelist VALUES ('ACME', 'A1', 'Anchor Bolt', 'ea', 1.25, 0.1, 'Hardware'), ('ACME', 'N2', 'Nail Box', 'bx', 8, 0.05, 'Hardware'), ('ZED', 'G3', 'Grout', 'bag', 14.5, 0.4, 'Masonry')")
    End Sub

    ''' <summary>DataSources > Convert DataSource on the vendor file (or the given .xls); map maps target i to source column (DefineDataRelationships), or Nothing to cancel there.</summary>
    Private Sub Convert(ByVal dir As String, ByVal map() As Integer, Optional ByVal xls As String = Nothing)
        OnUi(Sub()
                 ShowMain()
                 Dim ct = Global.Estimating_Lite.My.MyProject.Forms.ConvertTables
                 ' Every window of the conversion is modal and opened by the one menu click, so
                 ' each is armed before it: the source file, the table name (an Excel file asks
                 ' for none), the column mapping, the target .est and ConvertTables itself.
                 PickFile(ct.OpenFileDialog1, If(xls, dir & "vendor.mdb"))
                 If xls Is Nothing Then InputText("pricelist")
                 OnModal(Of DefineDataRelationships)(Sub(f)
                                                         ' Command1(1) cancels the mapping window;
                                                         ' Command1(0) accepts it once the nine combo boxes
                                                         ' are set.
                                                         If map Is Nothing Then f.Command1(1).PerformClick() : Return
                                                         For i = 0 To 8
                                                             f.Combo1(i).SelectedIndex = map(i)
                                                         Next
                                                         f.Command1(0).PerformClick()
                                                     End Sub)
                 PickFile(ct.OpenFileDialog2, dir & "Default.est")
                 ' ConvertTables is pressed through Command1 and then Command2.
                 OnModal(Of ConvertTables)(Sub(f)
                                               f.Command1.PerformClick()
                                               f.Command2.PerformClick()
                                           End Sub)
                 Main().mnuConvertData.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub ConvertDataSourceWritesOneItemPerSourceRowAsMapped()
        Dim dir = NewDataFolder()
        Dim est = dir & "Default.est"
        ' One item already has Tag 4 in section 1, Masonry, so converted items follow Tag 4 and
        ' Masonry rows join section 1.
        RunSql(est, "INSERT INTO items (Tag, Description, SectionNumber, SectionName) VALUES (4, 'Old Item', 1, 'Masonry')")
        Vendor(dir)
        Try
            ' Manufacturer..Labor Rate from columns 0-5, no Item Id (7 = "None"), Section Name from
            ' column 6, Section Number "Auto" (8).
            Convert(dir, New Integer() {0, 1, 2, 3, 4, 5, 7, 6, 8})
            ' Three converted rows plus the old item.
            Assert.Equal(4L, Items(est, "1"))
            ' Anchor Bolt takes Tag 5, after the existing 4, and section 2 for the new name
            ' Hardware; ItemId stays null because "None" is mapped to it.
            Assert.Equal(1L, Items(est, "Tag = 5 and Mfr = 'ACME' and Catalogno = 'A1' and Description = 'Anchor Bolt' and Unit = 'ea' and Matcost = 1.25 and Labrate = 0.1 and SectionNumber = 2 and SectionName = 'Hardware' and ItemId is null"))
            Assert.Equal(2L, Items(est, "SectionNumber = 2"))
            ' Grout's section Masonry already exists, so it joins section 1.
            Assert.Equal(1L, Items(est, "Description = 'Grout' and SectionNumber = 1 and SectionName = 'Masonry'"))
            ' Cancelling at the mapping window writes nothing.
            Convert(dir, Nothing)
            Assert.Equal(4L, Items(est, "1"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ConvertDataSourceReadsAnExcelWorksheetWithItsHeaderRow()
        Dim dir = NewDataFolder()
        Dim est = dir & "Default.est"
        Try
            ' tests/Data/pricelist.xls: Manufacturer, Catalog No, Description, Unit, Cost, Labor, Section and three rows.
            Convert(dir, New Integer() {0, 1, 2, 3, 4, 5, 7, 6, 8}, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "pricelist.xls"))
            Assert.Equal(3L, Items(est, "1"))
            ' In an empty file the tags start at 1, and the section names get numbers: Conduit 1
            ' and Panels 2.
            Assert.Equal(1L, Items(est, "Tag = 1 and Mfr = 'ACME' and Catalogno = 'C10' and Description = 'Conduit 1/2in' and Unit = 'ft' and Matcost = 0.75 and Labrate = 0.05 and SectionNumber = 1 and SectionName = 'Conduit'"))
            Assert.Equal(1L, Items(est, "Description = 'Panel 100A' and Matcost = 120.5 and SectionNumber = 2 and SectionName = 'Panels'"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub UpdateDataSourceAddsTheGroupColumnsToAnOldFileAndRefusesAnUnknownOne()
        Dim dir = NewDataFolder()
        ' old.est has the 16 columns that come before the group ones; odd.est has a layout the
        ' update does not know.
        RunSql(dir & "old.est", "CREATE TABLE items (Tag NUMERIC, Mfr TEXT, Catalogno TEXT, Description TEXT, Unit TEXT, Matcost NUMERIC, Labrate NUMERIC, Tax NUMERIC, SectionNumber INTEGER, SectionName TEXT, ItemId NUMERIC, ItemCode TEXT, Markup NUMERIC, SubSectionNumber INTEGER, SubSectionName TEXT, subtag NUMERIC); INSERT INTO items (Tag, Description, SectionNumber, SectionName) VALUES (1, 'Pipe', 1, 'Plumbing')")
        RunSql(dir & "odd.est", "CREATE TABLE items (Tag NUMERIC, Description TEXT)")
        Try
            OnUi(Sub()
                     ShowMain()
                     Main().mnuUpdateDataSource.PerformClick()
                     Dim f = Global.Estimating_Lite.My.MyProject.Forms.UpdateDataSourceForm
                     PickFile(f.OpenFileDialog1, dir & "old.est")
                     ' The update adds GroupNumber, GroupName and GroupTag, 16 + 3 = 19 columns,
                     ' and the existing row keeps its data with a null group.
                     f.Command1.PerformClick()
                     Assert.Contains("up to date", f.Label1.Text)
                     PickFile(f.OpenFileDialog1, dir & "odd.est")
                     ' The refusal message is answered OK, and odd.est keeps its two columns.
                     Answer("OK")
                     f.Command1.PerformClick()
                     Assert.Contains("could not be updated", f.Label1.Text)
                 End Sub)
            Assert.Equal(19L, Scalar(dir & "old.est", "select count(*) from pragma_table_info('items')"))
            ' cid counts from 0, so 18 is the last of the 19 columns.
            Assert.Equal("GroupTag", Scalar(dir & "old.est", "select name from pragma_table_info('items') where cid = 18"))
            Assert.Equal(1L, Items(dir & "old.est", "Description = 'Pipe' and GroupNumber is null"))
            Assert.Equal(2L, Scalar(dir & "odd.est", "select count(*) from pragma_table_info('items')"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub CancellingTheNameOrTheFileLeavesEverythingAsItWas()
        Dim dir = Seed()
        Try
            OnUi(Sub()
                     ShowMain()
                     OnModal(Of DataSourceName)(Sub(f)
                                                    f.txtName.Text = "Never"
                                                    ' Command2 cancels the name window, so no file is
                                                    ' asked for or made.
                                                    f.Command2.PerformClick()
                                                End Sub)
                     Main().mnuDSNew.PerformClick()
                     Assert.False(Application.OpenForms.OfType(Of TV3)().Any(Function(f) f.Visible))
                     ' The Edit Existing DataSource choice is cancelled through Answer, and
                     ' DoEvents runs pending messages before TV3 is checked.
                     Answer("Cancel")
                     Main().mnuDSExisting.PerformClick()
                     Application.DoEvents()
                     Assert.False(Application.OpenForms.OfType(Of TV3)().Any(Function(f) f.Visible))
                 End Sub)
            Assert.False(IO.File.Exists(dir & "Never.est"))
            ' After both cancels, the default path in estimate.mdb is unchanged.
            Assert.Equal(dir & "Default.est", Scalar(dir & "estimate.mdb", "select Path from defaults"))
        Finally
            CloseAll()
        End Try
    End Sub

End Class
