Option Strict Off
Option Explicit On
Partial Friend Class TreeView2form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the detail boxes this form fills (as TreeView3_DragDrop's SHOWNODE does).
    ''' </summary>
    Private Sub cleartext()
        Text1.Text = ""
        Text2.Text = ""
        txtSectionName(1).Text = ""
        txtDescription(1).Text = ""
        txtUnit(1).Text = ""
        txtMatcost(1).Text = ""
        txtLabrate(1).Text = ""
        txtTax(1).Text = ""
        txtmarkup(1).Text = ""
        txtMfr(1).Text = ""
        txtCatalogno(1).Text = ""
    End Sub

    ''' <summary>
    ''' Opens rsest on the items of one category, taking the section number from nd1a's key (copy
    ''' of TV3's open_rsestSql; nodex1 stands in while no node is picked).
    ''' </summary>
    Private Sub open_rsestSql()
        If nd1a Is Nothing Then
            nd1a = nodex1
        End If
        If nd1a.Tag Is Nothing Then
            nd1a.Tag = nodex1.Tag
        End If
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then
            rsest.Close()
        End If

        ' The characters before the first underscore of node_key form the section number.
        get_node_key(CStr(nd1a.Tag))
        inta = 1
        str2 = node_key
        c = 1
        strx = ""
        Do While c <> 0
            stra = Microsoft.VisualBasic.Left(str2, inta)
            strb = Microsoft.VisualBasic.Right(stra, 1)
            If strb = "_" Then
                c = 0
            Else
                strx = strx & strb
                inta = inta + 1
            End If
        Loop
        intx = CShort(strx)

        If rsest.State <> ADODB.ObjectStateEnum.adStateClosed Then rsest.Close()
        rsest.Open("select * from items where SectionNumber = " & intx & " Order By SectionNumber,GroupNumber,SubSectionNumber, Tag,Grouptag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
    End Sub

    ''' <summary>
    ''' Lays the tree out as TV2MaterialsSelection's load_categorys does: the data source node
    ''' ("mdb") holding one "category~SectionNumber_SectionName" node per section, each with an
    ''' "item" placeholder child. An empty items table first gets one seed row.
    ''' </summary>
    Private Sub load_categorys()
        TreeView3.Nodes.Clear()
        cleartext()
        open_rsest_2()
        If rsest.BOF Then
            rsest.AddNew()
            rsest.Fields(0).Value = "1"
            rsest.Fields(3).Value = "Item1"
            rsest.Fields(8).Value = "1"
            rsest.Fields(9).Value = "Section/Catagory1"
            rsest.Update()
        End If
        nodex1 = TreeView3.Nodes.Add(datasrc)
        nodex1.Tag = "mdb"
        rsest.MoveFirst()
        Do Until rsest.EOF
            strb = CStr(rsest.Fields(8).Value)
            nodea1 = nodex1.Nodes.Add(CStr(rsest.Fields(9).Value))
            nodea1.Tag = "category~" & strb & "_" & CStr(rsest.Fields(9).Value)
            nodea1.Nodes.Add("item")
            ' The rows come sorted by section, so the section's other rows follow at once.
            Do Until rsest.EOF
                If CStr(rsest.Fields(8).Value) <> strb Then Exit Do
                rsest.MoveNext()
            Loop
        Loop
        nodex1.Expand()
    End Sub

    ''' <summary>
    ''' Puts into str1 the key of the current rsest row in this form's seven-part form (fields 8,
    ''' 0, 3, 9, 13, 14, 15 joined by "_"), with the parts in str3 (" " for a null field 3), strx,
    ''' stry and str4 ("_" for a null field 13 to 15), and into stra1 the kind of node the row
    ''' makes ("space" without a description, else "part"), as TreeView3_DragDrop reads them.
    ''' </summary>
    Private Sub get_string()
        If IsDBNull(rsest.Fields(3).Value) Then str3 = " " Else str3 = rsest.Fields(3).Value
        If IsDBNull(rsest.Fields(13).Value) Then strx = "_" Else strx = rsest.Fields(13).Value
        If IsDBNull(rsest.Fields(14).Value) Then stry = "_" Else stry = rsest.Fields(14).Value
        If IsDBNull(rsest.Fields(15).Value) Then str4 = "_" Else str4 = rsest.Fields(15).Value
        If IsDBNull(rsest.Fields(3).Value) Then stra1 = "space" Else stra1 = "part"
        str1 = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strx & "_" & stry & "_" & str4
    End Sub

    ''' <summary>
    ''' Leaves rsest on the first row whose fields 8 and 9, joined by "_", equal the key of
    ''' nodeselected1 (a category), and strc holding its section number (copy of TV3's findcatmatch).
    ''' </summary>
    Private Sub findcatmatch()
        get_node_key(nodeselected1.Tag)
        stra = node_key
        intx = Len(stra)
        c = 1
        inty = 0
        strc = ""
        Do While c <> 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Left(stra, inty)
            strx = Microsoft.VisualBasic.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop
        inta = Len(strc)
        inty = intx - (inta + 1)
        strx = Microsoft.VisualBasic.Right(stra, inty)
        stra = strc & "_" & strx

        open_rsest()
        Do While Not rsest.EOF
            If rsest.Fields(8).Value & "_" & rsest.Fields(9).Value = stra Then
                Exit Sub
            Else
                rsest.MoveNext()
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Adds a new section holding one first item (as TV3's AddCat): item number one past the
    ''' highest field 0, section number one past the highest field 8.
    ''' </summary>
    Private Sub AddCat()
        Dim sectionnumb As Short = 0
        open_rsest()
        lasttag = 0
        Do Until rsest.EOF
            If CDbl(rsest.Fields(0).Value) > CDbl(lasttag) Then lasttag = CStr(rsest.Fields(0).Value)
            If CShort(rsest.Fields(8).Value) > sectionnumb Then sectionnumb = CShort(rsest.Fields(8).Value)
            rsest.MoveNext()
        Loop
        rsest.AddNew()
        rsest.Fields(0).Value = CDbl(lasttag) + 1
        rsest.Fields(3).Value = "item1"
        rsest.Fields(8).Value = sectionnumb + 1
        rsest.Fields(9).Value = "Section/Category" & sectionnumb + 1
        rsest.Update()
        Label6.Text = CStr(rsest.RecordCount) & " Items In DataSource"

        nodex1 = TreeView3.TopNode.Nodes.Add(CStr(rsest.Fields(9).Value))
        nodex1.Tag = "category~" & rsest.Fields(8).Value & "_" & rsest.Fields(9).Value
        NewNode = nodex1.Nodes.Add("Item1")
        ' This form's part tags hold seven fields; the empty subsection number, name and subtag
        ' are "_".
        NewNode.Tag = "part~" & rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & rsest.Fields(3).Value & "_" & rsest.Fields(9).Value & "______"
        cleartext()
        Text1.Text = CStr(rsest.Fields(8).Value)
        txtSectionName(1).Text = CStr(rsest.Fields(9).Value)
        txtDescription(1).Text = CStr(rsest.Fields(3).Value)
        close_rsest()
        nodeselected1 = NewNode
        TreeView3.SelectedNode = NewNode
        NewNode.EnsureVisible()
    End Sub

    ''' <summary>
    ''' Adds an item under the selected category or subcategory (or beside the selected item): item
    ''' number and subtag one past the highest of the section, tag in this form's seven-field key.
    ''' </summary>
    Private Sub AddItemSub()
        Dim maxtag, maxorder As Double
        nodex1 = TreeView3.SelectedNode
        If nodex1 Is Nothing Then Exit Sub
        If Strings.Left(nodex1.Tag, 4) = "part" Or Strings.Left(nodex1.Tag, 5) = "space" Then nodex1 = nodex1.Parent
        If Strings.Left(nodex1.Tag, 11) = "subcategory" Then
            disect_subcat_tag(CStr(nodex1.Tag))
        ElseIf Strings.Left(nodex1.Tag, 8) = "category" Then
            nodeselected1 = nodex1
            get_node_key(CStr(nodex1.Tag))
            findcat()
            Section_Number = CShort(strc)
            section_Name = strx
        Else
            Exit Sub
        End If
        nd1a = nodex1
        open_rsestSql()
        Do Until rsest.EOF
            If rsest.Fields(0).Value > maxtag Then maxtag = rsest.Fields(0).Value
            If Not IsDBNull(rsest.Fields(15).Value) AndAlso rsest.Fields(15).Value > maxorder Then maxorder = rsest.Fields(15).Value
            rsest.MoveNext()
        Loop
        rsest.AddNew()
        rsest.Fields(0).Value = maxtag + 1
        rsest.Fields(3).Value = "item"
        rsest.Fields(8).Value = Section_Number
        rsest.Fields(9).Value = section_Name
        stra = "_" & "_" & "_"
        If Strings.Left(nodex1.Tag, 11) = "subcategory" Then
            rsest.Fields(13).Value = subsectionNumber
            rsest.Fields(14).Value = subsectionName
            rsest.Fields(15).Value = maxorder + 1
            stra = subsectionNumber & "_" & subsectionName & "_" & (maxorder + 1)
        End If
        rsest.Update()
        NewNode = nodex1.Nodes.Add("item")
        NewNode.Tag = "part~" & Section_Number & "_" & (maxtag + 1) & "_item_" & section_Name & "_" & stra
        open_rsest()
        Label6.Text = CStr(rsest.RecordCount) & " Items In DataSource"
        close_rsest()
        cleartext()
        nodeselected1 = NewNode
        TreeView3.SelectedNode = NewNode
        NewNode.EnsureVisible()
    End Sub

    ''' <summary>
    ''' Deletes the row of the selected item or space and its node, after asking (TV3's delete_sub
    ''' for this form's controls). Sections and subsections are refused.
    ''' </summary>
    Private Sub delete_sub()
        Dim ndx As System.Windows.Forms.TreeNode
        nodeselected1 = TreeView3.SelectedNode
        If nodeselected1 Is Nothing Then Exit Sub
        If Strings.Left(nodeselected1.Tag, 8) = "category" Then
            MsgBox("As A Safety Precaution You Are Not Allowed To Delete Categorys" & vbCr & vbCr & "To Delete A Category - Delete All Items/SubSections.")
            Exit Sub
        End If
        If Strings.Left(nodeselected1.Tag, 11) = "subcategory" Then
            MsgBox("As A Safety Precaution You Are Not Allowed To Delete SubSections" & vbCr & vbCr & "To Delete A SubSection Delete All Items.")
            Exit Sub
        End If
        If Strings.Left(nodeselected1.Tag, 4) <> "part" And Strings.Left(nodeselected1.Tag, 5) <> "space" Then Exit Sub
        If MsgBox("        Deleting " & vbCr & vbCr & "      *-  " & nodeselected1.Text & "  -*" & vbCr & vbCr & "        Are You Sure??", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        findmatch(CStr(nodeselected1.Tag))
        If Not rsest.EOF Then
            rsest.Delete(ADODB.AffectEnum.adAffectCurrent)
            rsest.Update()
        End If
        close_rsest()

        ' The next sibling, else the previous one, else the parent is selected afterwards.
        ndx = nodeselected1.NextNode
        If ndx Is Nothing Then ndx = nodeselected1.PrevNode
        If ndx Is Nothing Then ndx = nodeselected1.Parent
        nodeselected1.Remove()
        nodeselected1 = ndx
        TreeView3.SelectedNode = ndx
        cleartext()
        open_rsest()
        Label6.Text = CStr(rsest.RecordCount) & " Items In DataSource"
        close_rsest()
    End Sub

    ''' <summary>
    ''' Builds a section's or subsection's children, while it holds only its "item" placeholder,
    ''' from the section's rows: in a section its items and spaces, then a node for each
    ''' subsection; in a subsection its items and spaces (tags in this form's seven-part key).
    ''' </summary>
    Private Sub TreeView3_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView3.BeforeExpand
        Dim subno As String = ""
        If Strings.Left(e.Node.Tag, 3) = "mdb" OrElse e.Node.FirstNode Is Nothing OrElse e.Node.FirstNode.Tag IsNot Nothing Then Exit Sub
        nodex1 = e.Node
        If Strings.Left(nodex1.Tag, 11) = "subcategory" Then
            disect_subcat_tag(CStr(nodex1.Tag))
            subno = CStr(subsectionNumber)
        End If
        nd1a = nodex1
        open_rsestSql()
        nodex1.Nodes.Clear()
        Do Until rsest.EOF
            get_string()
            If subno = "" And strx <> "_" Then
                If nodex1.LastNode Is Nothing OrElse nodex1.LastNode.Text <> stry OrElse Strings.Left(nodex1.LastNode.Tag, 11) <> "subcategory" Then
                    nodea1 = nodex1.Nodes.Add(stry)
                    nodea1.Tag = "subcategory~" & rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & strx & "_" & stry
                    nodea1.Nodes.Add("item")
                End If
            ElseIf subno = "" Or strx = subno Then
                nodea1 = nodex1.Nodes.Add(str3)
                nodea1.Tag = stra1 & "~" & str1
            End If
            rsest.MoveNext()
        Loop
        close_rsest()
    End Sub

    Private Sub TreeView3_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView3.BeforeCollapse
        If Strings.Left(e.Node.Tag, 3) = "mdb" Then e.Cancel = True
    End Sub

    Private Sub TreeView3_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView3.BeforeLabelEdit
        If e.Node.Tag Is Nothing OrElse Strings.Left(e.Node.Tag, 3) = "mdb" OrElse Strings.Left(e.Node.Tag, 5) = "space" Then e.CancelEdit = True
    End Sub

    ''' <summary>
    ''' Shows the selected node's row in the detail boxes.
    ''' </summary>
    Private Sub TreeView3_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView3.AfterSelect
        nodeselected1 = e.Node
        cleartext()
        If Strings.Left(e.Node.Tag, 4) = "part" Or Strings.Left(e.Node.Tag, 5) = "space" Then
            findmatch(CStr(e.Node.Tag))
            If Not rsest.EOF Then
                ReDim datasrcstr(rsest.Fields.Count)
                For a = 0 To rsest.Fields.Count - 1
                    If IsDBNull(rsest.Fields(a).Value) Then datasrcstr(a) = "" Else datasrcstr(a) = CStr(rsest.Fields(a).Value)
                Next a
                txtMfr(1).Text = datasrcstr(1)
                txtCatalogno(1).Text = datasrcstr(2)
                txtDescription(1).Text = datasrcstr(3)
                txtUnit(1).Text = datasrcstr(4)
                txtMatcost(1).Text = datasrcstr(5)
                txtLabrate(1).Text = datasrcstr(6)
                txtTax(1).Text = datasrcstr(7)
                Text1.Text = datasrcstr(8)
                txtSectionName(1).Text = datasrcstr(9)
                txtmarkup(1).Text = datasrcstr(12)
                Text2.Text = datasrcstr(14)
            End If
        ElseIf Strings.Left(e.Node.Tag, 8) = "category" Or Strings.Left(e.Node.Tag, 11) = "subcategory" Then
            get_node_key(CStr(e.Node.Tag))
            findcat()
            Text1.Text = strc
            txtSectionName(1).Text = strx
            If Strings.Left(e.Node.Tag, 11) = "subcategory" Then Text2.Text = e.Node.Text
            If Strings.Left(e.Node.Tag, 11) = "subcategory" Then txtSectionName(1).Text = e.Node.Parent.Text
        End If
        close_rsest()
    End Sub

    Private Sub TreeView3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView3.Click
        nodeselected1 = TreeView3.SelectedNode
    End Sub

    ''' <summary>
    ''' Double-clicking an item opens its detail boxes for editing.
    ''' </summary>
    Private Sub TreeView3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView3.DoubleClick
        If TreeView3.SelectedNode Is Nothing OrElse Strings.Left(TreeView3.SelectedNode.Tag, 4) <> "part" Then Exit Sub
        For Each box As TextBox In New TextBox() {txtDescription(1), txtUnit(1), txtMatcost(1), txtLabrate(1), txtTax(1), txtmarkup(1), txtMfr(1), txtCatalogno(1)}
            box.ReadOnly = False
        Next
        txtMatcost(1).Focus()
    End Sub

    Private Sub TreeView3_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView3.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Back in the tree the detail boxes are display only again.
    ''' </summary>
    Private Sub TreeView3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView3.Enter, TreeView3.GotFocus
        For Each box As TextBox In New TextBox() {txtDescription(1), txtUnit(1), txtMatcost(1), txtLabrate(1), txtTax(1), txtmarkup(1), txtMfr(1), txtCatalogno(1)}
            box.ReadOnly = True
        Next
    End Sub

    ''' <summary>
    ''' Capital C, I and S add a section, an item and a subsection (as in TV3), the space bar a space.
    ''' </summary>
    Private Sub TreeView3_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TreeView3.KeyPress
        If e.KeyChar = "C" Then AddCat() : e.Handled = True
        If e.KeyChar = "I" Then AddItemSub() : e.Handled = True
        If e.KeyChar = "S" Then AddSubSection() : e.Handled = True
        If e.KeyChar = " " Then AddSpace() : e.Handled = True
    End Sub

    ''' <summary>
    ''' Ctrl held as the button goes down allows a drag (shiftstate 2, VB6's Shift code of Ctrl).
    ''' </summary>
    Private Sub TreeView3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView3.MouseDown
        shiftstate = System.Windows.Forms.Control.ModifierKeys \ &H10000
    End Sub

    ''' <summary>
    ''' A right click selects the node under the mouse, for the tree's menu.
    ''' </summary>
    Private Sub TreeView3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView3.MouseUp
        If e.Button = MouseButtons.Right AndAlso TreeView3.GetNodeAt(e.X, e.Y) IsNot Nothing Then TreeView3.SelectedNode = TreeView3.GetNodeAt(e.X, e.Y)
    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        nodex1 = TreeView3.GetNodeAt(TreeView3.PointToClient(Control.MousePosition))
        If nodex1 IsNot Nothing Then TreeView3.SelectedNode = nodex1
    End Sub

    ''' <summary>
    ''' Adds a subsection holding one new item to the selected node's section.
    ''' </summary>
    Private Sub AddSubSection()
        Dim maxtag, maxsub As Double
        Dim secno, secname As String
        nodex1 = TreeView3.SelectedNode
        Do Until nodex1 Is Nothing OrElse Strings.Left(nodex1.Tag, 8) = "category"
            nodex1 = nodex1.Parent
        Loop
        If nodex1 Is Nothing Then Exit Sub
        nodex1.Expand()
        nodeselected1 = nodex1
        get_node_key(CStr(nodex1.Tag))
        findcat()
        secno = strc
        secname = strx
        nd1a = nodex1
        open_rsestSql()
        Do Until rsest.EOF
            If rsest.Fields(0).Value > maxtag Then maxtag = rsest.Fields(0).Value
            If Not IsDBNull(rsest.Fields(13).Value) AndAlso rsest.Fields(13).Value > maxsub Then maxsub = rsest.Fields(13).Value
            rsest.MoveNext()
        Loop
        rsest.AddNew()
        rsest.Fields(0).Value = maxtag + 1
        rsest.Fields(3).Value = "item"
        rsest.Fields(8).Value = secno
        rsest.Fields(9).Value = secname
        rsest.Fields(13).Value = maxsub + 1
        rsest.Fields(14).Value = "SubSection" & (maxsub + 1)
        rsest.Fields(15).Value = 1
        rsest.Update()
        get_string()
        nodea1 = nodex1.Nodes.Add(stry)
        nodea1.Tag = "subcategory~" & rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & strx & "_" & stry
        NewNode = nodea1.Nodes.Add("item")
        NewNode.Tag = "part~" & str1
        Label6.Text = CStr(rsest.RecordCount) & " Items In DataSource"
        close_rsest()
        nodeselected1 = NewNode
        TreeView3.SelectedNode = NewNode
        NewNode.EnsureVisible()
    End Sub

    Private Sub mnuAddSubSection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddSubSection.Click, mnuAddSubSection.Popup, MenuItem3.Click
        AddSubSection()
    End Sub

    Private Sub mnuDeleteHighlight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteHighlight.Click, mnuDeleteHighlight.Popup, MenuItem4.Click
        delete_sub()
    End Sub

    ''' <summary>
    ''' The Edit menu's items that act on a node are offered only while one is selected.
    ''' </summary>
    Private Sub mnuEdit_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdit.Select
        mnuAddSubSection.Enabled = TreeView3.SelectedNode IsNot Nothing
        mnuAddItem.Enabled = TreeView3.SelectedNode IsNot Nothing
        mnuAddSpace.Enabled = TreeView3.SelectedNode IsNot Nothing
        mnuDeleteHighlight.Enabled = TreeView3.SelectedNode IsNot Nothing
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click, mnuExit.Popup
        Me.Close()
        ZalveNex.Show()
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click, mnuHelp.Popup
        stra = "Datasources.RTF"
        HelpForm.Show()
    End Sub

    ''' <summary>
    ''' Large fonts, stored in the first row of sosdft.mdb's [fonts] (as TV3's).
    ''' </summary>
    Private Sub mnuLargeFnt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLargeFnt.Click, mnuLargeFnt.Popup
        dftdbconn.Open(dftprovstring & "data Source=" & app_path & "sosdft.mdb")
        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        dftrs.Fields(0).Value = "MS Sans Serif"
        dftrs.Fields(1).Value = 8
        dftrs.Update()
        dftrs.Close()
        dftdbconn.Close()
        TreeView3.Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeName(TreeView3.Font, "MS Sans Serif")
        TreeView3.Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeSize(TreeView3.Font, 8)
    End Sub

    Private Sub mnuLoadDS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLoadDS.Click, mnuLoadDS.Popup
        TreeView3.Nodes.Clear()
        TreeView2_Load(Me, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Sets the markup (field 12) of the items of the selected section or subsection to the value
    ''' given in GroupModificationForm.
    ''' </summary>
    Private Sub mnuMarkup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarkup.Click, mnuMarkup.Popup
        If nodeselected1 Is Nothing OrElse Strings.Left(nodeselected1.Tag, 8) <> "category" And Strings.Left(nodeselected1.Tag, 11) <> "subcategory" Then Exit Sub
        str4 = "MarkUp"
        cancelled = False
        GroupModificationForm.ShowDialog()
        If cancelled Then Exit Sub
        If Strings.Left(nodeselected1.Tag, 11) = "subcategory" Then disect_subcat_tag(CStr(nodeselected1.Tag))
        nd1a = nodeselected1
        open_rsestSql()
        Do Until rsest.EOF
            If Not IsDBNull(rsest.Fields(3).Value) And (Strings.Left(nodeselected1.Tag, 8) = "category" OrElse CStr(rsest.Fields(13).Value) = CStr(subsectionNumber)) Then rsest.Fields(12).Value = txtMUvaluee
            rsest.MoveNext()
        Loop
        close_rsest()
    End Sub

    ''' <summary>
    ''' The manufacturer, section name, tax, unit and markup boxes: highlighted while edited, Enter
    ''' moves on, and leaving an item's box stores it (fields 1, 7, 4 and 12; the section name box
    ''' stores nothing).
    ''' </summary>
    Private Sub txtMfr_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMfr.Enter, txtSectionName.Enter, txtTax.Enter, txtUnit.Enter, txtmarkup.Enter
        sender.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
        sender.SelectAll()
    End Sub

    ' The array stand-in raises no KeyPress, so the key handler joins the boxes themselves.
    Private Sub txtMfr_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _txtMfr_1.KeyPress, _txtSectionName_1.KeyPress, _txtTax_1.KeyPress, _txtUnit_1.KeyPress, _txtmarkup_1.KeyPress
        If e.KeyChar = Chr(13) Then Me.SelectNextControl(sender, True, True, True, True)
    End Sub

    Private Sub txtMfr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMfr.Leave, txtSectionName.Leave, txtTax.Leave, txtUnit.Leave, txtmarkup.Leave
        sender.BackColor = System.Drawing.SystemColors.Window
        If sender Is txtSectionName(1) Or sender.ReadOnly Or sender.Text = "" Or TreeView3.SelectedNode Is Nothing Then Exit Sub
        If Strings.Left(TreeView3.SelectedNode.Tag, 4) <> "part" Then Exit Sub
        findmatch(CStr(TreeView3.SelectedNode.Tag))
        If Not rsest.EOF Then
            If sender Is txtMfr(1) Then rsest.Fields(1).Value = sender.Text
            If sender Is txtTax(1) Then rsest.Fields(7).Value = sender.Text
            If sender Is txtUnit(1) Then rsest.Fields(4).Value = sender.Text
            If sender Is txtmarkup(1) Then rsest.Fields(12).Value = sender.Text
            rsest.Update()
        End If
        close_rsest()
    End Sub

End Class
