' Moves a subcategory node in TreeView3 out of a group and up to category level, and shows a
' marked-up material cost. Both move routines use form-level state set elsewhere: sourcenode1 is
' the node being moved, nd1a is the drop target, and nodex1's parent is removed as well when its
' subtree holds only two nodes. Each move detaches the node and parses the section, subsection and
' group numbers from the tags. It then clears three columns of the matching [items] rows through
' the shared dbestconn and rsest, reattaches the node under the category, and calls The_Exit.
Partial Public Class TV3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on where the target sits. Under a group, the work goes to
    ''' Moving_Subcategory_To_Group. Under a category, the subcategory becomes the target's sibling
    ''' at category level.
    ''' </summary>
    Private Sub Moving_Subcategory_To_Subcategory_To_From_Group()
        Dim nd1 As TreeNode
        Dim F2 As Boolean
        If Microsoft.VisualBasic.Left(sourcenode1.Tag, 11) = "subcategory" And Microsoft.VisualBasic.Left(nd1a.Parent.Tag, 5) = "group" And nd1a IsNot sourcenode1 Then
            ' Moving_Subcategory_To_Group takes nd1a as its target, so the target is lifted to its
            ' group first.
            nd1a = nd1a.Parent
            Moving_Subcategory_To_Group()
        ElseIf Microsoft.VisualBasic.Left(sourcenode1.Tag, 11) = "subcategory" And Microsoft.VisualBasic.Left(nd1a.Parent.Tag, 8) = "category" And nd1a IsNot sourcenode1 Then

            stra = nd1a.Tag
            moving = True
            Dim stra2 As String

            'if 's parent only has 2 nodes
            If nodex1.Parent.GetNodeCount(True) = 2 Then
                ' GetNodeCount(True) counts every descendant, so two means the parent's whole
                ' subtree is two nodes, and that parent is removed after the source is detached.
                F2 = True
                nd1 = nodex1.Parent
                stra2 = nodex1.Parent.Tag
            End If

            Dim ndx As TreeNode = sourcenode1.Parent
            ' The old parent's tag is read before Remove, because a detached node's Parent is
            ' Nothing.
            Dim stra1 As String = ndx.Tag
            sourcenode1.Remove()

            If F2 = True Then
                nd1.Remove()
            End If

            ' The query reads subsectionNumber, Section_Number and GroupNumber, so both tags are
            ' parsed first.
            disect_subcat_tag(sourcenode1.Tag)
            disect_group_tag(stra1)

            intx = subsectionNumber
            inta = Section_Number

            ' In ADO, a State of 0 means closed and 1 means open. The connection is therefore
            ' opened only when needed, and a recordset left open is closed before reuse.
            If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
            If rsest.State = 1 Then rsest.Close()
            rsest.Open("select * from [items] where [SectionNumber] = " & inta & " and [GroupNumber] = " & _
          Val(GroupNumber) & " and [subSectionNumber] = " & intx & _
                       " Order By   Tag,grouptag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            rsest.MoveFirst()
            ' Under optimistic locking, moving to the next row saves the edit made to the current
            ' one, so no explicit Update is needed.
            Do Until rsest.EOF
                rsest.Fields(16).Value = Nothing
                rsest.Fields(17).Value = Nothing
                rsest.Fields(18).Value = Nothing
                rsest.MoveNext()
            Loop
            Dim strSourceTag As String = sourcenode1.Tag
            Dim nd As TreeNode = sourcenode1
            ' nd1a climbs from the target subcategory to its category, so the moved node is
            ' appended as the target's sibling.
            nd1a = nd1a.Parent
            nd1a.Nodes.Add(nd)

            ' The counts differ only when some child has children of its own. In that case the
            ' node moves in front of the first child tagged group. Example: the children are subA,
            ' group1, group2, with nd appended at index 3. Since group1 has index 1, nd is
            ' reinserted at 1, giving subA, nd, group1, group2.
            If nd1a.GetNodeCount(False) <> nd1a.GetNodeCount(True) Then
                nodea1 = nd1a
                nd1a = nd1a.FirstNode()
                Do While Not nd1a Is Nothing
                    If Microsoft.VisualBasic.Left(nd1a.Tag, 5) = "group" Then
                        nd.Remove()
                        ' Removing nd leaves the group's index unchanged, because nd was appended
                        ' after it.
                        intx = nd1a.Index
                        nodea1.Nodes.Insert(intx, nd)

                        Exit Do
                    Else
                        nd1a = nd1a.NextNode
                    End If
                Loop
            End If

            moving = False

            sourcenode1 = nd
            nodeselected1 = sourcenode1
            TreeView3.SelectedNode = nodeselected1
            TreeView3.SelectedNode.EnsureVisible()

            If rsest.State = 1 Then rsest.Close()
            If dbestconn.State = 1 Then dbestconn.Close()
            ' The moved items' tags still name the group, so the tree is built again from the rows.
            The_Exit()
        End If
    End Sub

    ''' <summary>
    ''' Handles both boxes, so TextBox2 is recomputed when either changes. Example: a cost of 200
    ''' and a markup of 15 give 200 + 200 × 15 / 100 = 230.
    ''' </summary>
    Private Sub txtMarkUp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMarkUp.TextChanged, txtMatCost.TextChanged
        ' An empty box, "0" or a lone "." counts as not entered. When the markup is one of these,
        ' the total is cleared and hidden.
        If txtMarkUp.Text <> "" And txtMarkUp.Text <> "0" And txtMarkUp.Text <> "." Then
            If txtMatCost.Text <> "" And txtMatCost.Text <> "0" And txtMatCost.Text <> "." Then

                TextBox2.Visible = True
                Label22.Visible = True
                ' IsNumeric guards both CDbl calls, so non-numeric text leaves the previous total
                ' showing.
                If IsNumeric(txtMatCost.Text) And IsNumeric(txtMarkUp.Text) Then TextBox2.Text = CDbl(txtMatCost.Text) + (CDbl(txtMatCost.Text) * (CDbl(txtMarkUp.Text) / 100))
            End If
        Else : TextBox2.Text = ""
            TextBox2.Visible = False
            Label22.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Follows the same steps as the category branch above, except that nd1a is itself the
    ''' category, so the node is added directly under it.
    ''' </summary>
    Private Sub moving_subsection_to_catergory_from_group()
        Dim nd1 As TreeNode
        Dim F2 As Boolean
        If Microsoft.VisualBasic.Left(sourcenode1.Tag, 11) = "subcategory" And Microsoft.VisualBasic.Left(nd1a.Tag, 8) = "category" And nd1a IsNot sourcenode1 Then

            stra = nd1a.Tag
            moving = True
            Dim stra2 As String

            'if 's parent only has 2 nodes
            If nodex1.Parent.GetNodeCount(True) = 2 Then
                F2 = True
                nd1 = nodex1.Parent
                stra2 = nodex1.Parent.Tag
            End If

            Dim ndx As TreeNode = sourcenode1.Parent
            Dim stra1 As String = ndx.Tag
            sourcenode1.Remove()

            If F2 = True Then
                nd1.Remove()
            End If

            disect_subcat_tag(sourcenode1.Tag)
            disect_group_tag(stra1)

            intx = subsectionNumber
            inta = Section_Number

            If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
            If rsest.State = 1 Then rsest.Close()
            rsest.Open("select * from [items] where [SectionNumber] = " & inta & " and [GroupNumber] = " & _
          Val(GroupNumber) & " and [subSectionNumber] = " & intx & _
                       " Order By   Tag,grouptag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            rsest.MoveFirst()
            Do Until rsest.EOF
                rsest.Fields(16).Value = Nothing
                rsest.Fields(17).Value = Nothing
                rsest.Fields(18).Value = Nothing
                rsest.MoveNext()
            Loop
            Dim strSourceTag As String = sourcenode1.Tag
            Dim nd As TreeNode = sourcenode1
            ' The node is appended as the category's last child and is reordered below if any
            ' child has children.
            nd1a.Nodes.Add(nd)

            If nd1a.GetNodeCount(False) <> nd1a.GetNodeCount(True) Then
                nodea1 = nd1a
                nd1a = nd1a.FirstNode()
                Do While Not nd1a Is Nothing
                    If Microsoft.VisualBasic.Left(nd1a.Tag, 5) = "group" Then
                        nd.Remove()
                        intx = nd1a.Index
                        nodea1.Nodes.Insert(intx, nd)

                        Exit Do
                    Else
                        nd1a = nd1a.NextNode
                    End If
                Loop
            End If

            moving = False

            sourcenode1 = nd
            nodeselected1 = sourcenode1
            TreeView3.SelectedNode = nodeselected1
            TreeView3.SelectedNode.EnsureVisible()

            If rsest.State = 1 Then rsest.Close()
            If dbestconn.State = 1 Then dbestconn.Close()
            ' The moved items' tags still name the group, so the tree is built again from the rows.
            The_Exit()
        End If
    End Sub


End Class
