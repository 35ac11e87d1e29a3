Partial Public Class TV3
    Inherits System.Windows.Forms.Form

    ' Set by branch_fields for write_branch_fields: whether the rows belong to a subsection and to
    ' a group, and the section no., section name, subsection no., subsection name, group no. and
    ' group name they take.
    Dim in_sub, in_grp As Boolean
    Dim new_fields(5) As Object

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
    ''' The section (category) node that node_x lies in.
    ''' </summary>
    Private Function cat_of(ByVal node_x As TreeNode) As TreeNode
        Do Until Strings.Left(node_x.Tag, 8) = "category"
            node_x = node_x.Parent
        Loop
        Return node_x
    End Function

    ''' <summary>
    ''' Reads from par_node (a section, group or subsection node) the fields that rows under it
    ''' carry. kind "subcategory" opens a new subsection there and "group" a new group holding a
    ''' new subsection, numbered one past the highest of the section. The section's rows are
    ''' scanned for lasttag (highest item tag) and num3 (highest subtag); rsest stays open at EOF.
    ''' </summary>
    Private Sub branch_fields(ByVal par_node As TreeNode, ByVal kind As String)
        Dim cat_node As TreeNode = cat_of(par_node)
        in_sub = Strings.Left(par_node.Tag, 11) = "subcategory"
        in_grp = Strings.Left(par_node.Tag, 5) = "group" Or in_sub And Strings.Left(par_node.Parent.Tag, 5) = "group"
        If in_sub Then disect_subcat_tag(CStr(par_node.Tag))
        If in_grp Then disect_group_tag(CStr(IIf(in_sub, par_node.Parent.Tag, par_node.Tag)))
        get_node_key(CStr(cat_node.Tag))
        new_fields = New Object() {CInt(Strings.Left(node_key, InStr(node_key, "_") - 1)), Mid(node_key, InStr(node_key, "_") + 1), subsectionNumber, subsectionName, Val(GroupNumber), GroupName}
        open_category(CStr(cat_node.Tag))
        lasttag = 0
        num1 = 0
        num2 = 0
        num3 = 0
        Do Until rsest.EOF
            If Not IsDBNull(rsest.Fields(0).Value) AndAlso rsest.Fields(0).Value > CDbl(lasttag) Then lasttag = CStr(rsest.Fields(0).Value)
            If Not IsDBNull(rsest.Fields(13).Value) AndAlso rsest.Fields(13).Value > num1 Then num1 = rsest.Fields(13).Value
            If Not IsDBNull(rsest.Fields(15).Value) AndAlso rsest.Fields(15).Value > num3 Then num3 = rsest.Fields(15).Value
            If Not IsDBNull(rsest.Fields(16).Value) AndAlso rsest.Fields(16).Value > num2 Then num2 = rsest.Fields(16).Value
            rsest.MoveNext()
        Loop
        If kind = "subcategory" Or kind = "group" Then
            in_sub = True
            new_fields(2) = num1 + 1
            new_fields(3) = "SubSection" & (num1 + 1)
        End If
        If kind = "group" Then
            in_grp = True
            new_fields(4) = num2 + 1
            new_fields(5) = "Group" & (num2 + 1)
        End If
    End Sub

    ''' <summary>
    ''' Writes into the current rsest row the fields branch_fields read (section 8/9, subsection
    ''' 13/14, group 16/17/18; Null outside a subsection or group) and updates it. new_tag also
    ''' gives the row the next item tag (field 0) and subtag (field 15) of the section.
    ''' </summary>
    Private Sub write_branch_fields(ByVal new_tag As Boolean)
        If new_tag Then
            lasttag = CStr(CDbl(lasttag) + 1)
            rsest.Fields(0).Value = CDbl(lasttag)
            num3 = num3 + 1
            rsest.Fields(15).Value = num3
        End If
        rsest.Fields(8).Value = new_fields(0)
        rsest.Fields(9).Value = new_fields(1)
        rsest.Fields(13).Value = IIf(in_sub, new_fields(2), System.DBNull.Value)
        rsest.Fields(14).Value = IIf(in_sub, new_fields(3), System.DBNull.Value)
        If Not in_sub Then rsest.Fields(15).Value = System.DBNull.Value
        rsest.Fields(16).Value = IIf(in_grp, new_fields(4), System.DBNull.Value)
        rsest.Fields(17).Value = IIf(in_grp, new_fields(5), System.DBNull.Value)
        rsest.Fields(18).Value = IIf(in_grp, 1, System.DBNull.Value)
        rsest.Update()
    End Sub

    ''' <summary>
    ''' Keeps a section's children in the order the moves keep them: items and spaces first, then
    ''' subsections, then groups.
    ''' </summary>
    Private Sub place_node(ByVal new_node As TreeNode)
        Dim par_node As TreeNode = new_node.Parent
        For Each nd6 As TreeNode In par_node.Nodes
            If Strings.Left(nd6.Tag, 5) = "group" Or Strings.Left(nd6.Tag, 11) = "subcategory" And Strings.Left(new_node.Tag, 11) <> "subcategory" Then
                new_node.Remove()
                par_node.Nodes.Insert(nd6.Index, new_node)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds the row of a new item, space, subsection or group (kind "part", "space",
    ''' "subcategory", "group") under par_node, builds its nodes, and selects and shows the new
    ''' item node (NewNode).
    ''' </summary>
    Private Sub add_row(ByVal par_node As TreeNode, ByVal kind As String)
        par_node.Expand()
        branch_fields(par_node, kind)
        rsest.AddNew()
        If kind <> "space" Then rsest.Fields(3).Value = "item"
        write_branch_fields(True)
        get_string()
        nodex1 = par_node
        If kind = "group" Then
            nodex1 = nodex1.Nodes.Add(CStr(new_fields(5)))
            nodex1.Tag = "group~" & new_fields(0) & "_" & new_fields(1) & "_" & new_fields(4) & "_" & new_fields(5)
        End If
        If kind = "group" Or kind = "subcategory" Then
            nodex1 = nodex1.Nodes.Add(CStr(new_fields(3)))
            nodex1.Tag = "subcategory~" & new_fields(0) & "_" & new_fields(1) & "_" & new_fields(2) & "_" & new_fields(3)
            place_node(nodex1)
        End If
        NewNode = nodex1.Nodes.Add(CStr(IIf(kind = "space", " ", "item")))
        NewNode.Tag = IIf(kind = "space", "space~", "part~") & str1
        place_node(NewNode)
        open_rsest()
        Label6.Text = CStr(rsest.RecordCount) & " Items In DataSource"
        nodeselected1 = NewNode
        TreeView3.SelectedNode = NewNode
        NewNode.EnsureVisible()
        the_endd()
    End Sub

    ''' <summary>
    ''' Adds an item under the selected section or subsection (or beside the selected item).
    ''' </summary>
    Private Sub AddItemSub()
        nodex1 = TreeView3.SelectedNode
        If nodex1 Is Nothing Then Exit Sub
        If Strings.Left(nodex1.Tag, 4) = "part" Or Strings.Left(nodex1.Tag, 5) = "space" Then nodex1 = nodex1.Parent
        If Strings.Left(nodex1.Tag, 8) = "category" Or Strings.Left(nodex1.Tag, 11) = "subcategory" Then
            add_row(nodex1, "part")
        Else
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Adds a space (a row without description) under the selected section or subsection. As in
    ''' TreeView2form's AddSpace, it is refused with three beeps where a space already stands at
    ''' the place it would take (after the section's items, or at the end of the subsection).
    ''' </summary>
    Private Sub AddSpace()
        nodex1 = TreeView3.SelectedNode
        If nodex1 Is Nothing Then Exit Sub
        If Strings.Left(nodex1.Tag, 4) = "part" Or Strings.Left(nodex1.Tag, 5) = "space" Then nodex1 = nodex1.Parent
        If Strings.Left(nodex1.Tag, 8) <> "category" And Strings.Left(nodex1.Tag, 11) <> "subcategory" Then Exit Sub
        nodex1.Expand()
        nd1a = nodex1.LastNode
        For Each nd6 As TreeNode In nodex1.Nodes
            If Strings.Left(nd6.Tag, 11) = "subcategory" Or Strings.Left(nd6.Tag, 5) = "group" Then nd1a = nd6.PrevNode : Exit For
        Next
        If nd1a IsNot Nothing AndAlso Strings.Left(nd1a.Tag, 5) = "space" Then
            Beep()
            Beep()
            Beep()
            Exit Sub
        End If
        add_row(nodex1, "space")
    End Sub

    ''' <summary>
    ''' Adds a subsection, holding one new item, under the selected section or group (or beside the
    ''' selected subsection or item).
    ''' </summary>
    Private Sub AddSubSection()
        nodex1 = TreeView3.SelectedNode
        If nodex1 Is Nothing Then Exit Sub
        If Strings.Left(nodex1.Tag, 4) = "part" Or Strings.Left(nodex1.Tag, 5) = "space" Then nodex1 = nodex1.Parent
        If Strings.Left(nodex1.Tag, 11) = "subcategory" Then nodex1 = nodex1.Parent
        If Strings.Left(nodex1.Tag, 8) = "category" Or Strings.Left(nodex1.Tag, 5) = "group" Then
            add_row(nodex1, "subcategory")
        Else
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Adds a group, holding a new subsection with one new item, at the end of the section of the
    ''' selected node.
    ''' </summary>
    Private Sub add_group()
        nodex1 = TreeView3.SelectedNode
        Do Until nodex1 Is Nothing OrElse Strings.Left(nodex1.Tag, 8) = "category"
            nodex1 = nodex1.Parent
        Loop
        If nodex1 Is Nothing Then
            Beep()
        Else
            add_row(nodex1, "group")
        End If
    End Sub

    ''' <summary>
    ''' Shows the row of nodeselected1 in the detail boxes: every field for an item, the section,
    ''' subsection or group names otherwise. Leaves rsest closed.
    ''' </summary>
    Private Sub the_endd()
        cleartext()
        If Strings.Left(nodeselected1.Tag, 4) = "part" Or Strings.Left(nodeselected1.Tag, 5) = "space" Then
            findmatch(CStr(nodeselected1.Tag))
            If Not rsest.EOF Then
                ReDim datasrcstr(rsest.Fields.Count)
                For a = 0 To rsest.Fields.Count - 1
                    If IsDBNull(rsest.Fields(a).Value) Then datasrcstr(a) = "" Else datasrcstr(a) = CStr(rsest.Fields(a).Value)
                Next a
                txtMfr.Text = datasrcstr(1)
                txtCatalogNo.Text = datasrcstr(2)
                txtDescription.Text = datasrcstr(3)
                txtUnit.Text = datasrcstr(4)
                txtMatCost.Text = datasrcstr(5)
                txtLabRate.Text = datasrcstr(6)
                txtTax.Text = datasrcstr(7)
                Text1.Text = datasrcstr(8)
                SectionName.Text = datasrcstr(9)
                txtMarkUp.Text = datasrcstr(12)
                Text2.Text = datasrcstr(14)
                TextBox1.Text = datasrcstr(17)
            End If
        ElseIf Strings.Left(nodeselected1.Tag, 11) = "subcategory" Or Strings.Left(nodeselected1.Tag, 5) = "group" Or Strings.Left(nodeselected1.Tag, 8) = "category" Then
            branch_fields(nodeselected1, "")
            Text1.Text = CStr(new_fields(0))
            SectionName.Text = CStr(new_fields(1))
            If in_sub Then Text2.Text = CStr(new_fields(3))
            If in_grp Then TextBox1.Text = CStr(new_fields(5))
        End If
        close_rsest()
    End Sub

    ''' <summary>
    ''' Ends a move whose rows are already rewritten: the tree is built again from the items table
    ''' (the tags the move rewrote in place need not match the rows), with the moved node's section
    ''' selected and open.
    ''' </summary>
    Private Sub The_Exit()
        reload_tree(cat_of(sourcenode1).Index)
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from the items table after a move, so the tree and the rows agree again,
    ''' and selects the section at cat_index, opened out so the moved rows show.
    ''' </summary>
    Private Sub reload_tree(ByVal cat_index As Integer)
        close_rsest()
        load_categorys()
        close_rsest()
        nodeselected1 = TreeView3.Nodes(0)
        If cat_index < nodeselected1.Nodes.Count Then nodeselected1 = nodeselected1.Nodes(cat_index)
        TreeView3.SelectedNode = nodeselected1
        nodeselected1.ExpandAll()
        the_endd()
    End Sub

    ''' <summary>
    ''' Moves the rows of src_node (an item, a space, or a whole subsection with its items) under
    ''' par_node: they take the section, subsection and group fields of par_node's branch; an item
    ''' also the next item tag and subtag there, a subsection a new number and its own name. The
    ''' tree is then reloaded.
    ''' </summary>
    Private Sub move_rows(ByVal src_node As TreeNode, ByVal par_node As TreeNode)
        Dim cat_index As Integer = cat_of(par_node).Index
        If Strings.Left(src_node.Tag, 11) = "subcategory" Then
            branch_fields(par_node, "subcategory")
            get_node_key(CStr(src_node.Tag))
            new_fields(3) = Mid(node_key, InStrRev(node_key, "_") + 1)
            get_open_string(src_node)
            Do Until rsest.EOF
                write_branch_fields(False)
                rsest.MoveNext()
            Loop
        Else
            branch_fields(par_node, "part")
            findmatch(CStr(src_node.Tag))
            If Not rsest.EOF Then write_branch_fields(True)
        End If
        reload_tree(cat_index)
    End Sub

    ''' <summary>
    ''' Gives the part and space rows under par_node their item tags (field 0) again in the order
    ''' of its child nodes, and numbers their subtags (field 15) 1, 2, 3... inside a subsection.
    ''' The rows keep the set of tags they had, so no other row is touched.
    ''' </summary>
    Private Sub renumber_children(ByVal par_node As TreeNode)
        Dim keys As New List(Of String)
        Dim tags As New List(Of Double)
        For Each nd6 As TreeNode In par_node.Nodes
            If Strings.Left(nd6.Tag, 4) = "part" Or Strings.Left(nd6.Tag, 5) = "space" Then
                get_node_key(CStr(nd6.Tag))
                keys.Add(node_key)
            End If
        Next
        If Strings.Left(par_node.Tag, 11) = "subcategory" Then get_open_string(par_node) Else open_category(CStr(par_node.Tag))
        Do Until rsest.EOF
            get_string()
            If keys.Contains(str1) Then tags.Add(CDbl(rsest.Fields(0).Value))
            rsest.MoveNext()
        Loop
        If tags.Count <> keys.Count Or tags.Count = 0 Then Exit Sub
        tags.Sort()
        rsest.MoveFirst()
        Do Until rsest.EOF
            get_string()
            If keys.Contains(str1) Then
                If Not IsDBNull(rsest.Fields(13).Value) Then rsest.Fields(15).Value = keys.IndexOf(str1) + 1
                rsest.Fields(0).Value = tags(keys.IndexOf(str1))
                rsest.Update()
            End If
            rsest.MoveNext()
        Loop
    End Sub

    ''' <summary>
    ''' A part or space directly under a section, dropped on a subsection or on one of its items,
    ''' moves into that subsection.
    ''' </summary>
    Private Sub move_items_from_category_to_subcategory()
        If Strings.Left(nd1a.Tag, 11) <> "subcategory" Then nd1a = nd1a.Parent
        move_rows(sourcenode1, nd1a)
    End Sub

    ''' <summary>
    ''' An item dropped on another subsection moves into it.
    ''' </summary>
    Private Sub moving_items_between_subcategorys()
        move_rows(sourcenode1, nd1a)
    End Sub

    ''' <summary>
    ''' A subsection dropped on a group moves, with its items, into that group.
    ''' </summary>
    Private Sub Moving_Subcategory_To_Group()
        move_rows(sourcenode1, nd1a)
    End Sub

    ''' <summary>
    ''' An item or space dropped on a sibling inside a subsection goes before it.
    ''' </summary>
    Private Sub rearrange_items_subcategory()
        sourcenode1.Remove()
        nd1a.Parent.Nodes.Insert(nd1a.Index, sourcenode1)
        renumber_children(nd1a.Parent)
        reload_tree(cat_of(nd1a).Index)
    End Sub

    ''' <summary>
    ''' An item or space dropped on a sibling directly under a section goes before it.
    ''' </summary>
    Private Sub rearranging_items_same_category()
        sourcenode1.Remove()
        nd1a.Parent.Nodes.Insert(nd1a.Index, sourcenode1)
        renumber_children(nd1a.Parent)
        reload_tree(cat_of(nd1a).Index)
    End Sub

    ''' <summary>
    ''' A section dropped on another goes before it; every row takes as section number (field 8)
    ''' the new place of its section in the tree, counting from 1.
    ''' </summary>
    Private Sub rearranging_categorys()
        Dim new_no As New Dictionary(Of String, Integer)
        sourcenode1.Remove()
        nd1a.Parent.Nodes.Insert(nd1a.Index, sourcenode1)
        For Each nd6 As TreeNode In nd1a.Parent.Nodes
            get_node_key(CStr(nd6.Tag))
            new_no(Strings.Left(node_key, InStr(node_key, "_") - 1)) = nd6.Index + 1
        Next
        open_rsest()
        Do Until rsest.EOF
            If new_no.ContainsKey(CStr(rsest.Fields(8).Value)) Then
                rsest.Fields(8).Value = new_no(CStr(rsest.Fields(8).Value))
                rsest.Update()
            End If
            rsest.MoveNext()
        Loop
        reload_tree(sourcenode1.Index)
    End Sub

    ''' <summary>
    ''' rearagging_subcategories_under_same_category_OR_Group has already given the subsections
    ''' of the group their new numbers and tags; this closes the table and shows the moved one.
    ''' </summary>
    Private Sub rearrange_subsections_group()
        The_Exit()
        the_endd()
    End Sub

    ''' <summary>
    ''' As rearrange_subsections_group, for subsections directly under a section.
    ''' </summary>
    Private Sub rearrange_subsections_category()
        The_Exit()
        the_endd()
    End Sub

    ''' <summary>
    ''' Numbers the item tags (field 0) of the whole data source 1, 2, 3... in their stored order,
    ''' then reloads the tree.
    ''' </summary>
    Private Sub renumber_tags()
        Dim n As Integer = 0
        open_rsest()
        Do Until rsest.EOF
            n = n + 1
            rsest.Fields(0).Value = n
            rsest.Update()
            rsest.MoveNext()
        Loop
        reload_tree(0)
    End Sub

    ''' <summary>
    ''' Edit > Add Group and the tree menu's Add Group.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem1.Click, AddGroupToolStripMenuItem.Click
        add_group()
    End Sub

    ''' <summary>
    ''' Builds the children of a section, group or subsection node that still holds only its
    ''' "item" placeholder, from the section's rows in open_rsestSql's order: in a section its
    ''' items and spaces, its subsections, then its groups; in a group its subsections; in a
    ''' subsection its items and spaces.
    ''' </summary>
    Private Sub TreeView3_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView3.BeforeExpand
        Dim kind, grp, subno, g, s As String
        If Strings.Left(e.Node.Tag, 3) = "mdb" OrElse e.Node.FirstNode Is Nothing OrElse e.Node.FirstNode.Tag IsNot Nothing Then Exit Sub
        nodex1 = e.Node
        kind = Strings.Left(nodex1.Tag, InStr(nodex1.Tag, "~") - 1)
        GroupNumber = ""
        If kind = "group" Then disect_group_tag(CStr(nodex1.Tag))
        If kind = "subcategory" AndAlso Strings.Left(nodex1.Parent.Tag, 5) = "group" Then disect_group_tag(CStr(nodex1.Parent.Tag))
        If kind = "subcategory" Then disect_subcat_tag(CStr(nodex1.Tag))
        grp = GroupNumber
        subno = CStr(subsectionNumber)
        nd1a = nodex1
        open_rsestSql()
        nodex1.Nodes.Clear()
        Do Until rsest.EOF
            g = CStr(IIf(IsDBNull(rsest.Fields(16).Value), "", rsest.Fields(16).Value))
            s = CStr(IIf(IsDBNull(rsest.Fields(13).Value), "", rsest.Fields(13).Value))
            If kind = "category" Or g = grp And (kind = "group" Or s = subno) Then
                If kind = "category" And g <> "" Then
                    add_branch("group~" & rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & g & "_" & rsest.Fields(17).Value, CStr(rsest.Fields(17).Value))
                ElseIf kind <> "subcategory" And s <> "" Then
                    add_branch("subcategory~" & rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & s & "_" & rsest.Fields(14).Value, CStr(rsest.Fields(14).Value))
                Else
                    get_string()
                    nodea1 = nodex1.Nodes.Add(CStr(IIf(IsDBNull(rsest.Fields(3).Value), " ", rsest.Fields(3).Value)))
                    nodea1.Tag = IIf(IsDBNull(rsest.Fields(3).Value), "space~", "part~") & str1
                End If
            End If
            rsest.MoveNext()
        Loop
        close_rsest()
    End Sub

    ''' <summary>
    ''' Adds under nodex1 a group or subsection node with its placeholder, once for the run of rows
    ''' that carry the same tag.
    ''' </summary>
    Private Sub add_branch(ByVal node_tag As String, ByVal node_text As String)
        If nodex1.LastNode IsNot Nothing AndAlso nodex1.LastNode.Tag = node_tag Then Exit Sub
        nodea1 = nodex1.Nodes.Add(node_text)
        nodea1.Tag = node_tag
        nodea1.Nodes.Add("item")
    End Sub

    ''' <summary>
    ''' The data source node stays open, as in the materials pickers.
    ''' </summary>
    Private Sub TreeView3_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView3.BeforeCollapse
        If Strings.Left(e.Node.Tag, 3) = "mdb" Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Shows the selected node's row in the detail boxes. Group Revisions, off since the load,
    ''' serves the data source, section, group and subsection nodes.
    ''' </summary>
    Private Sub TreeView3_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView3.AfterSelect
        nodeselected1 = e.Node
        mnuGroupRevisions.Enabled = Strings.Left(e.Node.Tag, 4) <> "part" And Strings.Left(e.Node.Tag, 5) <> "space"
        the_endd()
    End Sub

    Private Sub TreeView3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView3.Click
        nodeselected1 = TreeView3.SelectedNode
    End Sub

    ''' <summary>
    ''' The data source node, the placeholders and the spaces keep their labels.
    ''' </summary>
    Private Sub TreeView3_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView3.BeforeLabelEdit
        If e.Node.Tag Is Nothing OrElse Strings.Left(e.Node.Tag, 3) = "mdb" OrElse Strings.Left(e.Node.Tag, 5) = "space" Then e.CancelEdit = True
    End Sub

    ''' <summary>
    ''' A label typed in the tree renames the rows through tv_ale, which sets the node's text itself
    ''' (cut to 35 characters). A subsection's items are loaded first, since tv_ale retags them.
    ''' </summary>
    Private Sub TreeView3_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView3.AfterLabelEdit
        e.CancelEdit = True
        If e.Label Is Nothing OrElse e.Label = "" Then Exit Sub
        nodeselected1 = e.Node
        If Strings.Left(e.Node.Tag, 11) = "subcategory" Then e.Node.Expand()
        tv_ale(e.Label)
    End Sub

    ''' <summary>
    ''' A drag moves a node only when Ctrl is held as the button goes down: shiftstate takes the VB6
    ''' Shift code (Ctrl is 2), which TreeView3_ItemDrag asks for.
    ''' </summary>
    Private Sub TreeView3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView3.MouseDown
        shiftstate = System.Windows.Forms.Control.ModifierKeys \ &H10000
    End Sub

    ''' <summary>
    ''' A right click selects the node under the mouse, so the tree's menu acts on it.
    ''' </summary>
    Private Sub TreeView3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView3.MouseUp
        If e.Button = MouseButtons.Right AndAlso TreeView3.GetNodeAt(e.X, e.Y) IsNot Nothing Then TreeView3.SelectedNode = TreeView3.GetNodeAt(e.X, e.Y)
    End Sub

End Class
