' Handles drag-and-drop rearranging of a catalog tree, plus keyboard shortcuts and double-click
' editing of part fields. Node kinds are read from the start of each node's Tag: part, space,
' subcategory, category, group or mdb. ItemDrag stores the dragged node in sourcenode1. DragOver
' stores the node under the pointer in nd1a, clears N_A and lets not_allowed veto the pair.
' DragDrop runs that veto again and then passes the move to at most one routine chosen by the two
' kinds; N_A, nd1a, nodex1 and sourcenode1 are shared with those routines. DragOver also turns
' Timer1 on near the tree's edges and sets ScrollDir.
Imports ADODB
Partial Public Class TV3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to -1 near the top edge and 1 near the bottom edge by DragOver, each time Timer1 is
    ''' switched on during a drag.
    ''' </summary>
    Dim ScrollDir As Short
    ''' <summary>
    ''' ItemDrag starts a drag only when this holds 2.
    ''' </summary>
    Dim shiftstate As Short
    Private Sub TreeView3_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView3.ItemDrag

        ' This is assigned before the button test, so a right-button drag still replaces
        ' sourcenode1 even though no drag starts.
        sourcenode1 = e.Item

        If e.Button <> MouseButtons.Left Then Exit Sub
        If shiftstate = 2 Then
            If sourcenode1 Is Nothing Then Exit Sub
            draging = True
            Label10.Text = "Moving  ->  " & sourcenode1.Text
            ' DoDragDrop blocks until the drop or cancel, and DragOver and DragDrop run while it
            ' is waiting.
            DoDragDrop(e.Item, DragDropEffects.Move)

        End If
    End Sub


    Private Sub TreeView3_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView3.DragEnter
        ' Every effect is accepted on entry; DragOver then narrows it to Move or None for each
        ' node the pointer passes.
        e.Effect = DragDropEffects.All

    End Sub

    ''' <summary>
    ''' Sets N_A to True when dropping sourcenode1 onto nd1a is forbidden. The rules are
    ''' independent, so any one match forbids the drop. N_A is never set back to False here, so
    ''' callers must clear it first.
    ''' </summary>
    Private Sub not_allowed()
        ' nodex1 starts at the source. The category rule below may move it up the tree, and
        ' DragDrop reads it afterwards.
        nodex1 = sourcenode1
        ' A subcategory may not be dropped onto a part that shares its parent; this is the only
        ' rule that returns early.
        If Strings.Left(nd1a.Tag, 4) = "part" And Strings.Left(sourcenode1.Tag, 11) = "subcategory" And nd1a.Parent Is sourcenode1.Parent Then
            N_A = True
            Exit Sub
        End If
        ' A subcategory inside a group may only be dropped onto another subcategory or onto the
        ' group's own parent.
        If Strings.Left(sourcenode1.Tag, 11) = "subcategory" And Strings.Left(sourcenode1.Parent.Tag, 5) = "group" And Strings.Left(nd1a.Tag, 11) <> "subcategory" And nd1a IsNot sourcenode1.Parent.Parent Then
            N_A = True
        End If
        ' Dropping onto the node just below the source would leave the order unchanged, so only
        ' parts and subcategories may do it.
        If nd1a Is sourcenode1.NextNode And Strings.Left(sourcenode1.Tag, 4) <> "part" And Strings.Left(sourcenode1.Tag, 11) <> "subcategory" Then
            N_A = True
        End If
        If (Strings.Left(sourcenode1.Tag, 4) = "part" Or Strings.Left(sourcenode1.Tag, 5) = "space") And Strings.Left(nd1a.Tag, 5) = "group" Then
            N_A = True
        End If
        ' Only a subcategory that sits inside a group may be dropped onto a category.
        If (Strings.Left(sourcenode1.Tag, 11) = "subcategory") And Strings.Left(nd1a.Tag, 8) = "category" And Strings.Left(sourcenode1.Parent.Tag, 5) <> "group" Then
            N_A = True
        End If
        ' Groups move only onto groups with the same parent.
        If Strings.Left(sourcenode1.Tag, 5) = "group" And Strings.Left(nd1a.Tag, 5) <> "group" Then
            N_A = True
        End If
        If Strings.Left(sourcenode1.Tag, 5) = "group" And nd1a.Parent IsNot sourcenode1.Parent Then
            N_A = True
        End If
        ' And binds tighter than Or, so this reads as a subcategory target with either a group
        ' source or a category source.
        If Strings.Left(nd1a.Tag, 11) = "subcategory" And Strings.Left(sourcenode1.Tag, 5) = "group" Or Strings.Left(nd1a.Tag, 11) = "subcategory" And Strings.Left(sourcenode1.Tag, 8) = "category" Then
            N_A = True
        End If
        If nd1a Is sourcenode1.Parent Then
            N_A = True
        End If
        ' A part target must share the source's parent; nodex1 still equals the source at this
        ' point.
        If Strings.Left(nd1a.Tag, 4) = "part" And nd1a.Parent IsNot nodex1.Parent Then
            N_A = True
        End If
        If Strings.Left(nd1a.Tag, 3) = "mdb" Then
            N_A = True
        End If
        ' Climbs from the part to the ancestor whose parent is a category. For example, a part
        ' under a subcategory under category C stops at the subcategory, and the drop is allowed
        ' only when C is the target.
        If Strings.Left(nd1a.Tag, 8) = "category" And Strings.Left(nodex1.Tag, 4) = "part" Then
            Do
                If Strings.Left(nodex1.Parent.Tag, 8) = "category" Then Exit Do

                nodex1 = nodex1.Parent
            Loop
            If nodex1.Parent IsNot nd1a Then N_A = True
        End If

        If Strings.Left(sourcenode1.Tag, 8) = "category" And Strings.Left(nd1a.Tag, 5) = "group" Then
            N_A = True
        End If

    End Sub


    ''' <summary>
    ''' Runs the drop by testing the node kinds in a fixed order and calling the first routine that
    ''' matches. The order decides which routine wins when several could apply.
    ''' </summary>
    Private Sub TreeView3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView3.DragDrop

        ' Any runtime error jumps to L4, which rebuilds the tree.
        On Error GoTo L4
        ' Stops the edge auto-scroll that DragOver may have started.
        Timer1.Enabled = False
        draging = False

        ' A flag set elsewhere cancels this one drop and is cleared, so the next drop proceeds.
        If drag_cancelled Then drag_cancelled = False : Exit Sub
        Label10.Text = ""
        Dim myTargetTV As TreeView = sender
        Dim TargetLocation As Point = New Point(e.X, e.Y)
        Dim TargetNode As TreeNode
        Dim n1, n2, second_to_last As TreeNode
        Dim rsx As Recordset
        Dim x1 As Integer
        Dim rsD As Recordset
        Dim rsI As Recordset
        Dim GroupName As String
        Dim rsGL As Recordset
        Dim temp_pk As Integer
        Dim mdb_name1 As String
        Dim CategoryName As String
        Dim new_group_name As String
        Dim rsG As Recordset
        Dim rsC As Recordset
        Dim rsIT As Recordset
        Dim rsS0 As Recordset
        Dim new_cat_name As String
        Dim iii As Integer
        Dim presentnode1 As Integer
        Dim rsZ As Recordset
        Dim FindCatName As String
        Dim s As Integer
        Dim UserMarkup As String
        Dim WorkBookName As String
        Dim rsD1 As Recordset
        Dim hhh As Integer
        Dim category_name1 As String
        Dim n As Integer
        Dim mi As Integer
        Dim new_cat_No As String
        Dim item_new_catNbr1 As String
        Dim new_item_catNbr1 As String
        Dim TempPK As Integer
        Dim rscs As Recordset
        Dim CNo As String
        Dim rsC6 As Recordset
        Dim ct As Integer
        Dim catgear As String
        Dim pk1 As Integer
        Dim rsS9 As Recordset
        Dim rsSS9 As Recordset
        Dim lvl_count As Integer
        Dim selvl As Integer
        Dim nd6a As TreeNode
        Dim ware As String
        Dim strt As Integer
        Dim t As Integer
        Dim level_ct1 As Integer

        e.Effect = DragDropEffects.Move
        ' e.X and e.Y are screen coordinates, so they are converted to the tree's client space
        ' before the node lookup.
        nd1a = myTargetTV.GetNodeAt(myTargetTV.PointToClient(TargetLocation))
        If nd1a Is Nothing Then Exit Sub


        nodex1 = sourcenode1
        n1 = sourcenode1 'source node
        second_to_last = sourcenode1

        ' N_A is not cleared before this call, so it keeps DragOver's last result and this call
        ' can only add a veto.
        Call not_allowed()

        If N_A Then Exit Sub
        If nd1a Is sourcenode1.NextNode And Strings.Left(sourcenode1.Tag, 4) <> "part" And Strings.Left(sourcenode1.Tag, 11) <> "subcategory" Then
            N_A = True
        End If
        If nd1a Is sourcenode1.NextNode And Strings.Left(sourcenode1.Tag, 5) <> "group" Or nd1a Is sourcenode1.NextNode Then
            N_A = True 'if the target is = source node + 1 then dont
        End If
        If nd1a Is sourcenode1.NextNode And Strings.Left(sourcenode1.Tag, 11) <> "subcategory" Then
            N_A = True

        End If

        '-------------------------------------------------------------------------------------------------
        If Strings.Left(nd1a.Tag, 8) = "category" And Strings.Left(sourcenode1.Tag, 11) = "subcategory" And nd1a IsNot sourcenode1.Parent Then

            ' A subcategory dropped onto a category other than its own parent.
            moving_subsection_to_catergory_from_group()
            Exit Sub
        End If
        '-------------------------------------------------------------------------------------------------
        If Strings.Left(sourcenode1.Tag, 4) = "part" And Strings.Left(nd1a.Tag, 8) = "category" And Strings.Left(sourcenode1.Parent.Tag, 5) <> "group" And sourcenode1 IsNot nd1a Then

            ' nodex1 is reset to the source because not_allowed may have moved it to an ancestor.
            nodex1 = sourcenode1
            moving_subcat_item_to_category()
            Exit Sub
        End If

        ' An identical full Tag ends the drop; this test comes after the two category cases above,
        ' so those are handled first.
        If nd1a.Tag = sourcenode1.Tag Then Exit Sub

        '-----------------------------------------------------------------------------------------------
        If (Strings.Left(nd1a.Parent.Tag, 11) = "subcategory" Or Strings.Left(nd1a.Tag, 11) = "subcategory") And (Strings.Left(sourcenode1.Tag, 4) = "part" Or Strings.Left(sourcenode1.Tag, 5) = "space") And Strings.Left(sourcenode1.Parent.Tag, 8) = "category" And (sourcenode1.Parent IsNot nd1a.Parent Or (Strings.Left(sourcenode1.Tag, 4) = "part" Or Strings.Left(sourcenode1.Tag, 5) = "space")) Then

            ' A part or space directly under a category, dropped onto a subcategory or onto a node
            ' inside one.
            move_items_from_category_to_subcategory()

            Exit Sub
        End If

        '------------------------------------------------------------------------------------------------------
        If Strings.Left(nd1a.Tag, 11) = "subcategory" And sourcenode1.Parent IsNot nd1a.Parent And Strings.Left(sourcenode1.Tag, 4) = "part" Then

            ' A part dropped onto a subcategory that is not its own parent.
            moving_items_between_subcategorys()
            Exit Sub
        End If
        '------------------------------------------------------------------------------------------------------------------------
        If Strings.Left(nd1a.Tag, 8) = "category" And Strings.Left(nodex1.Tag, 4) = "part" And Strings.Left(nodex1.Parent.Tag, 11) = "subcategory" Then
            ' The part may only move to the category that holds its subcategory. Otherwise a
            ' message names both nodes and nodex1 is selected and scrolled into view.
            If Not nodex1.Parent.Parent Is Nothing Then
                If nodex1.Parent.Parent IsNot nd1a Then GoTo boom
            ElseIf Not nodex1.Parent Is Nothing Then
                If nodex1.Parent IsNot nd1a Then
boom:
                    MsgBox("Not able to move " & vbCr & vbCr & sourcenode1.Text & vbCr & vbCr & " To " & vbCr & vbCr & nd1a.Text, vbExclamation, "Northwind Apps")
                    TreeView3.SelectedNode = nodex1
                    TreeView3.SelectedNode.EnsureVisible()
                    Exit Sub
                End If
            End If
            moving_subcat_item_to_category()
            Exit Sub
        End If
        '-----------------------------------------------------------------------------------------------

        If Strings.Left(nd1a.Tag, 11) = "subcategory" And Strings.Left(sourcenode1.Tag, 11) = "subcategory" And sourcenode1.Parent Is nd1a.Parent Then

            ' Subcategories sharing a parent are only reordered.
            rearagging_subcategories_under_same_category_OR_Group()
            Exit Sub
        End If

        '-------------------------------------------------------------------------------------------------------------------------

        If Strings.Left(nd1a.Tag, 5) = "group" And Strings.Left(sourcenode1.Tag, 5) = "group" And sourcenode1.Parent Is nd1a.Parent Then


            ' Groups sharing a parent are only reordered.
            rearrange_groups()


            Exit Sub
        End If
        'AUG_14_2005
        '--------------------------------------------------------------------------------------------------------------
        If sourcenode1.Parent Is nd1a.Parent And sourcenode1 IsNot nd1a And (Strings.Left(sourcenode1.Tag, 4) = "part" Or Strings.Left(sourcenode1.Tag, 5) = "space") Then

            ' Sibling parts or spaces are reordered by one routine inside a subcategory, and by
            ' the other routine anywhere else, for example directly under a category.
            If Strings.Left(sourcenode1.Parent.Tag, 11) = "subcategory" And Strings.Left(nd1a.Parent.Tag, 11) = "subcategory" And sourcenode1.Parent Is nd1a.Parent Then
                rearrange_items_subcategory()

                Exit Sub
            End If


            rearranging_items_same_category()

            Exit Sub

        End If
        '---------------------------------------------------------------------------------------------------
        If Strings.Left(sourcenode1.Tag, 8) = "category" And Strings.Left(nd1a.Tag, 8) = "category" And sourcenode1 IsNot nd1a Then

            rearranging_categorys()


            ' Collapses whatever node is selected after rearranging_categorys returns.
            TreeView3.SelectedNode.Collapse()
            Exit Sub

        End If
        '================================================================================================
        If nodeselected1 Is sourcenode1.NextNode Then
            If sourcenode1.NextNode Is Nothing Then
            Else

                Exit Sub
            End If
        End If
        ' This check and the three below beep three times and refuse the drop. They block a
        ' non-part dropped on a space, a non-part placed just above a space, a space dropped below
        ' another space, and moving a node that sits between two spaces.
        If Strings.Left(nd1a.Tag, 5) = "space" And Strings.Left(sourcenode1.Tag, 4) <> "part" Then

            Beep()
            Beep()
            Beep()


            Exit Sub

        End If
        If Not nd1a.NextNode Is Nothing Then

            If Strings.Left(nd1a.NextNode.Tag, 5) = "space" And nd1a.NextNode IsNot sourcenode1 And Strings.Left(nodex1.Tag, 4) <> "part" Then
                Beep()
                Beep()
                Beep()
                Exit Sub
            End If
        End If
        If Not nd1a.PrevNode Is Nothing Then
            If Strings.Left(nodex1.Tag, 5) = "space" And Strings.Left(nd1a.PrevNode.Tag, 5) = "space" Then

                Beep()
                Beep()
                Beep()
                Exit Sub
            End If

        End If

        If Not nodex1.NextNode Is Nothing Then
            If Not nodex1.PrevNode Is Nothing Then
                If Strings.Left(sourcenode1.NextNode.Tag, 5) = "space" And Strings.Left(sourcenode1.PrevNode.Tag, 5) = "space" Then
                    Beep()
                    Beep()
                    Beep()

                    Exit Sub
                End If

            End If
        End If
        '=======================================================================================================

        If Strings.Left(sourcenode1.Tag, 11) = "subcategory" And Strings.Left(nd1a.Tag, 11) = "subcategory" And nd1a IsNot sourcenode1 Then

            ' Subcategories with different parents reach here, because same-parent pairs were
            ' handled above.
            Call Moving_Subcategory_To_Subcategory_To_From_Group()
            Exit Sub
        End If
        '---------------------------------------------------------------------------------------------------
        If Strings.Left(sourcenode1.Tag, 11) = "subcategory" And Strings.Left(nd1a.Tag, 5) = "group" And nd1a IsNot sourcenode1 Then

            Moving_Subcategory_To_Group()
            Exit Sub
        End If
        '---------------------------------------------------------------------------------------------------
        MsgBox("No operation assigned for moving " & vbCr & sourcenode1.Text & vbCr & "to" & vbCr & nd1a.Text)

        Exit Sub
' Shows the error text, clears and reloads the whole tree through load_categorys, and tries to
' select nd1a again.
L4:
        MsgBox(Err.Description)
        If TreeView3.Nodes.Count > 0 Then TreeView3.Nodes.Clear()
        Call load_categorys()
        TreeView3.Focus()
        If nd1a IsNot Nothing Then TreeView3.SelectedNode = nd1a

    End Sub

    ''' <summary>
    ''' Runs repeatedly while the pointer moves. It keeps auto-scroll and nd1a current and shows
    ''' Move or None depending on not_allowed.
    ''' </summary>
    Private Sub TreeView3_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView3.DragOver

        Dim myTargetTV As TreeView = sender
        Dim TargetLocation1 As Point = New Point(e.X, e.Y)
        Dim TargetNode As TreeNode
        Dim pp1 As Point

        TargetNode = myTargetTV.GetNodeAt(myTargetTV.PointToClient(TargetLocation1))

        pp1 = myTargetTV.PointToClient(TargetLocation1)

        ' A pointer within 20 pixels of the top or bottom edge turns Timer1 on with a direction.
        ' For example, with a height of 300, Y = 290 gives ScrollDir 1, and Y = 150 turns the
        ' timer off.
        If pp1.Y > 0 And pp1.Y < 20 Then

            ScrollDir = -1
            Timer1.Enabled = True


        ElseIf pp1.Y > TreeView3.Height - 20 And pp1.Y < TreeView3.Height Then

            ScrollDir = 1
            Timer1.Enabled = True

        Else
            Timer1.Enabled = False

        End If

        ' nd1a is updated even when no node is under the pointer, before the early exit.
        nd1a = TargetNode

        If TargetNode Is Nothing Then Exit Sub
        ' Cleared before each check because not_allowed only ever sets it.
        N_A = False

        Call not_allowed()

        If N_A Then
            ' An effect of None shows the no-drop cursor, and releasing the button over this node
            ' raises no DragDrop.
            e.Effect = DragDropEffects.None

            Exit Sub
        End If

        e.Effect = DragDropEffects.Move

    End Sub


    Private Sub TreeView3_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TreeView3.KeyPress
        'PRESSING CAPITAL C, WHILE INSIDE THE CATALOGS TREE ADDS A CATEGORY OR SUBCATEGORY
        stra = e.KeyChar

        ' The comparison is case-sensitive, so only uppercase C, I, S and G start the add
        ' routines. Setting Handled stops further default processing of that character.
        If stra = "C" Then
            Call AddCat()
            e.Handled = True
        ElseIf stra = "I" Then
            Call AddItemSub()
            e.Handled = True
        ElseIf stra = "S" Then
            Call AddSubSection()
            e.Handled = True
        ElseIf stra = "G" Then
            Call add_group()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Also raised by a double-click on Frame4, and it acts on the tree's current selection.
    ''' </summary>
    Private Sub TreeView3_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeView3.DoubleClick, Frame4.DoubleClick
        If TreeView3.SelectedNode Is Nothing Then Exit Sub
        nodeselected1 = TreeView3.SelectedNode
        ' For a part, the item fields are unlocked and Text1 and SectionName are locked; the node
        ' turns lime, the frame turns blue and focus goes to material cost. Any other node gets
        ' the reverse locking, with no color change.
        If Strings.Left(nodeselected1.Tag, 4) = "part" Then
            txtDescription.ReadOnly = False
            txtUnit.ReadOnly = False
            txtMatCost.ReadOnly = False
            txtLabRate.ReadOnly = False
            txtTax.ReadOnly = False
            txtMarkUp.ReadOnly = False
            txtMfr.ReadOnly = False
            txtCatalogNo.ReadOnly = False
            Text1.ReadOnly = True
            SectionName.ReadOnly = True
            txtDescription.Enabled = True
            txtUnit.Enabled = True
            txtMatCost.Enabled = True
            txtLabRate.Enabled = True
            txtTax.Enabled = True
            txtMarkUp.Enabled = True
            txtMfr.Enabled = True
            txtCatalogNo.Enabled = True
            Beep()
            Beep()
            Beep()
            TreeView3.SelectedNode.BackColor = Color.Lime
            _Frame2_1.BackColor = Color.Blue
            txtMatCost.Focus()
        Else
            txtDescription.ReadOnly = True
            txtUnit.ReadOnly = True
            txtMatCost.ReadOnly = True
            txtLabRate.ReadOnly = True
            txtTax.ReadOnly = True
            txtMarkUp.ReadOnly = True
            txtMfr.ReadOnly = True
            txtCatalogNo.ReadOnly = True
            Text1.ReadOnly = False
            SectionName.ReadOnly = False
            txtDescription.Enabled = False
            txtUnit.Enabled = False
            txtMatCost.Enabled = False
            txtLabRate.Enabled = False
            txtTax.Enabled = False
            txtMarkUp.Enabled = False
            txtMfr.Enabled = False
            txtCatalogNo.Enabled = False
        End If


    End Sub


    ''' <summary>
    ''' Entering the tree restores the frame color from _Frame2_0 and makes the item fields
    ''' read-only again. txtDescription and the Enabled states are left as they are.
    ''' </summary>
    Private Sub TreeView3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView3.Enter
        _Frame2_1.BackColor = _Frame2_0.BackColor
        txtUnit.ReadOnly = True
        txtMatCost.ReadOnly = True
        txtLabRate.ReadOnly = True
        txtTax.ReadOnly = True
        txtMarkUp.ReadOnly = True
        txtMfr.ReadOnly = True
        txtCatalogNo.ReadOnly = True


    End Sub


End Class
