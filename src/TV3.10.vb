' Moves a dragged group node in front of a target sibling in TreeView3 and rewrites field 16, the
' group order, in the rsest recordset to match. The tree is changed first. Then the records are
' walked in step with the sibling nodes: orders are shifted up from the target, and the moved
' group takes the target's old order. Finally the recordset is reopened and every group is
' renumbered from 1. On any error the whole tree is rebuilt.
Imports ADODB
Partial Public Class TV3
    Inherits System.Windows.Forms.Form

#Region " rearrange_groups "
    Private Sub rearrange_groups()
        On Error GoTo err_handler
        Dim h As TreeNode
        Dim str_group As String
        Dim v1 As TreeNode
        ' If nodex1 already sits directly before the target, the order is unchanged, so only the
        ' selection is restored.
        If (Not nodex1.NextNode Is Nothing) Then
            If (nodex1.NextNode Is nd1a) Then
                TreeView3.SelectedNode = nodex1
                TreeView3.SelectedNode.EnsureVisible()
                Exit Sub
            End If
        End If
        v1 = sourcenode1
        nodeselected1 = nd1a
        ' The node is removed before the target's index is read, so the insert lands directly
        ' before nd1a and pushes nd1a down one place.
        sourcenode1.Remove()
        intx = nd1a.Index()
        nd1a.Parent.Nodes.Insert(intx, v1) 'v1 moved as node1 parent, nd1a index moves down one...
        sourcenode1 = v1

        ' find_group_match leaves rsest on the target's record. Its order becomes num1, the slot
        ' the moved group takes, and stra2 holds the moved node's key for matching below.
        find_group_match(nodeselected1)
        num1 = rsest.Fields(16).Value 'source node group_order
        Call get_node_key(sourcenode1.Tag)
        stra2 = node_key
        ' Adds one to each group's order from the target down, while nd1a follows the matching
        ' sibling. num2 keeps the old value so further rows of the same group (m1) get the same
        ' bump; for example, orders 3,3,4 become 4,4,5.
        Do Until rsest.EOF
            num2 = rsest.Fields(16).Value
            rsest.Fields(16).Value = rsest.Fields(16).Value + 1
            rsest.Update()
            str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(16).Value & "_" & rsest.Fields(17).Value
            nd1a.Tag = "group~" & str1
            ' Collapsing and clearing drops children built under the old tag, and the single item
            ' child keeps the node expandable.
            nd1a.Collapse()
            nd1a.Nodes.Clear()
            nd1a.Nodes.Add("item")
            rsest.MoveNext()
            If rsest.EOF Then Exit Do
m1:
            If rsest.Fields(16).Value = num2 Then
                rsest.Fields(16).Value = rsest.Fields(16).Value + 1
                rsest.Update()
                rsest.MoveNext()
                If rsest.EOF Then Exit Do
                GoTo m1
            End If
            str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(16).Value & "_" & rsest.Fields(17).Value
            ' A row whose current key equals the moved node's key is the moved group. It and the
            ' following rows with its old order take num1, and the renumbering at p6 follows.
            If str1 = stra2 Then
                num2 = rsest.Fields(16).Value
                rsest.Fields(16).Value = num1
                rsest.Update()
                str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(16).Value & "_" & rsest.Fields(17).Value
                sourcenode1.Tag = "group~" & str1
                str_group = "group~" & str1
                sourcenode1.Collapse()
                sourcenode1.Nodes.Clear()
                sourcenode1.Nodes.Add("item")
                h = sourcenode1
                nodex1 = sourcenode1
                rsest.MoveNext()
                If rsest.EOF Then GoTo p6
m2:
                If rsest.Fields(16).Value = num2 Then
                    rsest.Fields(16).Value = num1
                    rsest.Update()
                    rsest.MoveNext()
                    If rsest.EOF Then GoTo p6
                    GoTo m2
                End If
                GoTo p6
            End If
            If Not nd1a.NextNode Is Nothing Then
                nd1a = nd1a.NextNode
            End If
        Loop
        ' No match below the target means the moved group lay above it, so rows are searched again
        ' from the top.
        rsest.MoveFirst()
        nd1a = nd1a.Parent.FirstNode
        ' Leading rows with a null order are skipped, and nd1a moves one sibling for each, so rows
        ' and nodes stay aligned.
        Do Until Not IsDBNull(rsest.Fields(16).Value)
            rsest.MoveNext()
            If Not nd1a.NextNode Is Nothing Then
                nd1a = nd1a.NextNode
            End If
        Loop
        Do Until rsest.EOF
            str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(16).Value & "_" & rsest.Fields(17).Value
            If str1 = stra2 Then
                num2 = rsest.Fields(16).Value
                rsest.Fields(16).Value = num1
                rsest.Update()
                str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(16).Value & "_" & rsest.Fields(17).Value
                sourcenode1.Tag = "group~" & str1
                str_group = "group~" & str1
                sourcenode1.Collapse()
                sourcenode1.Nodes.Clear()
                sourcenode1.Nodes.Add("item")
                h = sourcenode1
                nodex1 = sourcenode1
                rsest.MoveNext()
                If rsest.EOF Then Exit Do
m3:
                If rsest.Fields(16).Value = num2 Then
                    rsest.Fields(16).Value = num1
                    rsest.Update()
                    rsest.MoveNext()
                    If rsest.EOF Then Exit Do
                    GoTo m3
                End If
            End If
            rsest.MoveNext()
        Loop
p6:
        ' After reopening, groups are numbered from 1 in row order, and rows that shared an old
        ' order share the new one; for example, 1,3,3,4 becomes 1,2,2,3.
        open_rsestSql()
        rsest.MoveFirst() 'find first node where group_order is not null
        nd1a = nd1a.Parent.FirstNode
        Do Until Not IsDBNull(rsest.Fields(16).Value)
            rsest.MoveNext()
            If Not nd1a.NextNode Is Nothing Then
                nd1a = nd1a.NextNode
            End If
        Loop
        inta = 0
        Do Until rsest.EOF
            num2 = rsest.Fields(16).Value
            inta = inta + 1
            rsest.Fields(16).Value = inta
            rsest.Update()
            str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(16).Value & "_" & rsest.Fields(17).Value
            nd1a.Tag = "group~" & str1
            nd1a.Collapse()
            nd1a.Nodes.Clear()
            nd1a.Nodes.Add("item")
            rsest.MoveNext()
            If rsest.EOF Then Exit Do
r1:
            If rsest.Fields(16).Value = num2 Then
                rsest.Fields(16).Value = inta
                rsest.Update()
                rsest.MoveNext()
                If rsest.EOF Then Exit Do
                GoTo r1
            End If
            If Not nd1a.NextNode Is Nothing Then
                nd1a = nd1a.NextNode
            End If
        Loop
        The_Exit()
        Exit Sub
err_handler:
        ' After showing the error, the tree is cleared and reloaded, then nd1a is reselected if
        ' set.
        MsgBox(Err.Description)
        TreeView3.Nodes.Clear()
        load_categorys()
        TreeView3.Focus()
        If Not nd1a Is Nothing Then TreeView3.SelectedNode = nd1a
    End Sub
#End Region
End Class
