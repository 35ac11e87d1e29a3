' Handles a drop on TreeView3. It moves the dragged node held in sourcenode1 next to, or into, the
' node under the pointer, then rewrites ordering fields in the rsest rows so the stored order
' follows the tree. A node's tag starts with its kind ("mdb", "category", "subcategory", "part" or
' "space"), then "~" and a key built from record fields. The tag kinds pick the branch: part out
' of a subcategory into its category, subcategory reorder, part or space into a subcategory, part
' or space reorder under one parent, part reorder inside one subcategory, or category reorder.
' Most branches reinsert the node, walk the recordset and the sibling nodes in step shifting order
' values by one, then finish at SHOWNODE, which fills the text boxes. The routine shares
' form-level state (nd1a, nodex1, sourcenode1, nodeselected1, rsest, dbestconn, str1, stra1) with
' the helpers it calls.
Option Strict Off
Option Explicit On
Partial Friend Class TreeView2form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works on the target node nd1a and the dragged node nodex1/sourcenode1. It moves between
    ''' sections with GoTo labels: rejected drops go to BEEPIT3, runtime errors to RESUME4, and
    ''' successful moves end at SHOWNODE.
    ''' </summary>
    Private Sub TreeView3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView3.DragDrop

        Dim sourceTV As System.Windows.Forms.TreeView
        Dim Pt As System.Drawing.Point
        Dim iy As Short
        Dim iyy As Short
        Dim cfirst As Boolean
        Dim firstsub As System.Windows.Forms.TreeNode
        Dim newkey As String
        Dim partkey As String
        Dim parentnode As System.Windows.Forms.TreeNode
        Dim subtag As String
        Dim parent1 As System.Windows.Forms.TreeNode
        Dim newnode As System.Windows.Forms.TreeNode
        Dim maxorder As String
        Dim targettag As String

        ' Stops Timer1 and clears draging before any exit path, so the flags are reset even when
        ' the drop is rejected or fails.
        Timer1.Enabled = False
        draging = False

        ' Any runtime error jumps to RESUME4, which shows the error and reloads the tree.
        On Error GoTo RESUME4

        ' DragEventArgs gives screen coordinates, but GetNodeAt needs client coordinates, so the
        ' drop point is converted first. A drop on empty space finds no node and leaves quietly.
        sourceTV = sender
        Dim Point As New System.Drawing.Point(e.X, e.Y)
        Pt = sourceTV.PointToClient(Point)
        nd1a = CType(sender, System.Windows.Forms.TreeView).GetNodeAt(Pt.X, Pt.Y)
        If nd1a Is Nothing Then Exit Sub
        nodex1 = sourcenode1

        ' And binds tighter than Or, so each line is a separate reason to reject. These include a
        ' subcategory or part target under a different parent, a subcategory dropped on a category
        ' that is not its parent, any "mdb" target, and a target whose tag equals the dragged
        ' node's tag.
        If Strings.Left(nd1a.Tag, 11) = "subcategory" And Not (nodex1.Parent Is nd1a.Parent) Or
            Strings.Left(nd1a.Tag, 4) = "part" And Not (nd1a.Parent Is nodex1.Parent) Or
            Strings.Left(nd1a.Tag, 8) = "category" And Strings.Left(nodex1.Tag, 11) = "subcategory" And Not (nd1a Is nodex1.Parent) Or
            Strings.Left(nd1a.Tag, 3) = "mdb" Or
            (Strings.Left(nd1a.Tag, 11) = "subcategory" Or Strings.Left(nd1a.Tag, 8) = "category") And (Not (nd1a Is nodex1.Parent) And (Not Strings.Left(nodex1.Tag, 8) = "category" And Not Strings.Left(nd1a.Tag, 8) = "category")) And (Not (nd1a.Parent Is nodex1.Parent) And Strings.Left(nd1a.Tag, 8) = "category" And Strings.Left(nodex1.Tag, 4) = "part") Or
            nd1a.Tag = nodex1.Tag Then GoTo BEEPIT3

        ' A part inside a subcategory dropped on a category leaves the subcategory and becomes a
        ' direct child of that category. This is allowed only when the category is the part's
        ' grandparent, or its parent when there is no grandparent.
        If Strings.Left(nd1a.Tag, 8) = "category" And Strings.Left(nodex1.Tag, 4) = "part" And Strings.Left(nodex1.Parent.Tag, 11) = "subcategory" Then
            If (Not nodex1.Parent.Parent Is Nothing) Then
                If Not nodex1.Parent.Parent Is nd1a Then
                    GoTo BEEPIT3
                End If
            ElseIf (Not nodex1.Parent Is Nothing) Then
                If Not nodex1.Parent Is nd1a Then GoTo BEEPIT3
            End If

            ' GetNodeCount(True) counts all descendants, so 1 means the part is the subcategory's
            ' only child. That subcategory is remembered and removed after the move, because it
            ' would be left empty.
            If nodex1.Parent.GetNodeCount(True) = 1 Then
                cfirst = True
                firstsub = nodex1.Parent
                newkey = nodex1.Parent.Tag
            End If

            ' The node leaves the tree here; the same object is inserted again at FOUNDPART.
            nodex1.Remove()
            open_rsestSql()
            a = rsest.RecordCount
            If a = 0 Then Exit Sub

            ' MoveLast seeds the maximum so the scan only has to raise it. Example: field 0 values
            ' 3, 7, 5 give iy = 7. The moved part is given one more than this value.
            rsest.MoveLast()
            iy = rsest.Fields(0).Value
            rsest.MoveFirst()
            Do Until rsest.EOF
                iyy = rsest.Fields(0).Value
                If iyy > iy Then iy = iyy
                rsest.MoveNext()
            Loop
            a = rsest.RecordCount
            If a = 0 Then Exit Sub

            ' The scan below compares node_key with a key rebuilt from each row, so node_key must
            ' come out in the same underscore-joined shape as nodestr.
            get_node_key(sourcenode1.Tag)

            rsest.MoveFirst()
            Do Until rsest.EOF
                ' Null fields are replaced by " " or "_" so the rebuilt key matches the tag text.
                ' Example: field 8 = 4, field 0 = 12, null description, field 9 = "Wire" and null
                ' fields 13–15 give "4_12_ _Wire______".
                If IsDBNull(rsest.Fields(3).Value) Then
                    str3 = " "
                Else
                    str3 = rsest.Fields(3).Value
                End If
                If IsDBNull(rsest.Fields(13).Value) Then
                    strx = "_"
                Else
                    strx = rsest.Fields(13).Value
                End If
                If IsDBNull(rsest.Fields(14).Value) Then
                    stry = "_"
                Else
                    stry = rsest.Fields(14).Value
                End If
                If IsDBNull(rsest.Fields(15).Value) Then
                    str4 = "_"
                Else
                    str4 = rsest.Fields(15).Value
                End If
                nodestr = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strx & "_" & stry & "_" & str4
                ' The matched row moves past every other row: field 0 becomes the highest value
                ' plus one, and fields 13–15 are cleared so it no longer belongs to a subcategory.
                ' partkey is built with the same six trailing underscores a null-field row
                ' produces, so the new tag matches the row. Example: iy = 7 gives "4_8_
                ' _Wire______".
                If node_key = nodestr Then
                    rsest.Fields(0).Value = iy + 1
                    rsest.Fields(13).Value = System.DBNull.Value
                    rsest.Fields(14).Value = System.DBNull.Value
                    rsest.Fields(15).Value = System.DBNull.Value
                    partkey = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & "_" & "_" & "_" & "_" & "_"
                    rsest.Update()
                    GoTo FOUNDPART
                End If

                rsest.MoveNext()
            Loop

            Exit Sub
FOUNDPART:
            ' Inserts the part just before the category's first subcategory child, so direct parts
            ' stay above subcategories.
            parentnode = nd1a
            nd1a = nd1a.FirstNode
            Do While Not nd1a Is Nothing
                If Strings.Left(nd1a.Tag, 11) = "subcategory" Then
                    intx = nd1a.Index
                    parentnode.Nodes.Insert(intx, sourcenode1)
                    sourcenode1.Tag = "part~" & partkey
                    Exit Do
                End If
                nd1a = nd1a.NextNode
            Loop
            If cfirst Then
                firstsub.Remove()
            End If
            TreeView3.SelectedNode = sourcenode1
            TreeView3.SelectedNode.EnsureVisible()
            nodeselected1 = sourcenode1
        Else
            ' Reorders a subcategory among its sibling subcategories under the same parent.
            If Strings.Left(nd1a.Tag, 11) = "subcategory" And Strings.Left(sourcenode1.Tag, 11) = "subcategory" And sourcenode1.Parent Is nd1a.Parent Then
                ' Dropping onto the node directly below changes nothing, because Insert puts the
                ' source just before the target. The source is only reselected.
                If Not nodex1.NextNode Is Nothing Then
                    If nd1a Is nodex1.NextNode Then
                        TreeView3.SelectedNode = nodex1
                        TreeView3.SelectedNode.EnsureVisible()
                        Exit Sub
                    End If
                End If
                nodeselected1 = nd1a
                ' Insert at the target's index places the source just before it. Example: siblings
                ' A, B, C, D with D dropped on B give A, D, B, C.
                sourcenode1.Remove()
                intx = nd1a.Index
                nd1a.Parent.Nodes.Insert(intx, sourcenode1)
                nodeselected1 = nd1a
                ' The following lines read the current rsest row as the target subcategory. Its
                ' field 13 value num1 is the number the dragged subcategory will take over.
                findsubcatmatch()
                num1 = rsest.Fields(13).Value
                get_node_key(sourcenode1.Tag)
                stra2 = node_key

                ' Walks the rows from the target downward, raising field 13 by one. The inner loop
                ' moves all consecutive rows that share the old number together. Each sibling
                ' node's tag is rebuilt with the new number, and the node is collapsed with one
                ' "item" child, because its loaded children carry the old key.
                Do Until rsest.EOF
                    num2 = rsest.Fields(13).Value
                    rsest.Fields(13).Value = rsest.Fields(13).Value + 1
                    rsest.Update()
                    str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                    nd1a.Tag = "subcategory~" & str1
                    nd1a.Collapse()
                    nd1a.Nodes.Clear()
                    nd1a.Nodes.Add("item")
                    rsest.MoveNext()
                    If rsest.EOF Then Exit Do
                    Do While rsest.Fields(13).Value = num2
                        rsest.Fields(13).Value = rsest.Fields(13).Value + 1
                        rsest.Update()
                        rsest.MoveNext()
                        If rsest.EOF Then GoTo ENDRS2
                    Loop
                    str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                    ' On reaching the dragged subcategory's rows, gives them the target's old
                    ' number. Example: subsections 2, 3, 4, 5 with 5 dropped on 3 become 4, 5, 3
                    ' for the old 3, 4, 5, so the moved one now sorts before the rest.
                    If str1 = stra2 Then
                        num2 = rsest.Fields(13).Value
                        rsest.Fields(13).Value = num1
                        rsest.Update()
                        str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                        sourcenode1.Tag = "subcategory~" & str1
                        subtag = "subcategory~" & str1
                        sourcenode1.Collapse()
                        sourcenode1.Nodes.Clear()
                        sourcenode1.Nodes.Add("item")
                        newnode = sourcenode1
                        nodex1 = sourcenode1
                        rsest.MoveNext()
                        If rsest.EOF Then GoTo SHOWNODE
                        Do While (rsest.Fields(13).Value = num2)
                            rsest.Fields(13).Value = num1
                            rsest.Update()
                            rsest.MoveNext()
                            If rsest.EOF Then GoTo SHOWNODE
                        Loop
                        GoTo SHOWNODE
                    Else
                        If (Not nd1a.NextNode Is Nothing) Then
                            nd1a = nd1a.NextNode
                        End If
                    End If
                Loop
' Reached when the end of the recordset came before the dragged rows, meaning the dragged
' subcategory sat above the target. The scan restarts at the top and first steps over the leading
' rows whose field 13 is null, advancing the sibling node with them.
ENDRS2:
                rsest.MoveFirst()
                nd1a = nd1a.Parent.FirstNode
                Do Until Not IsDBNull(rsest.Fields(13).Value)
                    rsest.MoveNext()
                    If Not nd1a.NextNode Is Nothing Then
                        nd1a = nd1a.NextNode
                    End If
                Loop

                ' Second pass over the rows. Example: A(2), B(3), C(4), D(5) with A dropped on C.
                ' The first pass made C 5 and D 6. Here A takes 4 and the loop stops, leaving B 3,
                ' A 4, C 5, D 6, matching the tree order B, A, C, D.
                Do Until rsest.EOF
                    str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                    If str1 = stra2 Then
                        num2 = rsest.Fields(13).Value
                        rsest.Fields(13).Value = num1
                        rsest.Update()
                        str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                        sourcenode1.Tag = "subcategory~" & str1
                        subtag = "subcategory~" & str1
                        sourcenode1.Collapse()
                        sourcenode1.Nodes.Clear()
                        sourcenode1.Nodes.Add("item")
                        newnode = sourcenode1
                        nodex1 = sourcenode1
                        rsest.MoveNext()
                        If rsest.EOF Then GoTo SHOWNODE
                        Do While (rsest.Fields(13).Value = num2)
                            rsest.Fields(13).Value = num1
                            rsest.Update()
                            rsest.MoveNext()
                            If rsest.EOF Then GoTo SHOWNODE
                        Loop
                        GoTo SHOWNODE
                    Else
                        num2 = rsest.Fields(13).Value
                        rsest.Fields(13).Value = rsest.Fields(13).Value + 1
                        rsest.Update()
                        str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                        nd1a.Tag = "subcategory~" & str1
                        nd1a.Collapse()
                        nd1a.Nodes.Clear()
                        nd1a.Nodes.Add("item")
                        rsest.MoveNext()
                        If rsest.EOF Then GoTo SHOWNODE
                        Do While (rsest.Fields(13).Value = num2)
                            rsest.Fields(13).Value = rsest.Fields(13).Value + 1
                            rsest.Update()
                            rsest.MoveNext()
                            If rsest.EOF Then GoTo SHOWNODE
                        Loop
                        If (Not nd1a.NextNode Is Nothing) Then
                            nd1a = nd1a.NextNode
                        End If
                    End If
                Loop

                newnode = sourcenode1
                nodex1 = newnode
                nodeselected1 = sourcenode1
            End If

            ' A part or space sitting directly in a category is dropped on a subcategory or on a
            ' node inside one, and moves into that subcategory. A target inside the subcategory is
            ' replaced by the subcategory itself.
            If (Strings.Left(nd1a.Parent.Tag, 11) = "subcategory" Or Strings.Left(nd1a.Tag, 11) = "subcategory") And (Strings.Left(sourcenode1.Tag, 4) = "part" Or Strings.Left(sourcenode1.Tag, 5) = "space") And Strings.Left(sourcenode1.Parent.Tag, 8) = "category" And (Not sourcenode1.Parent Is nd1a.Parent Or (Strings.Left(sourcenode1.Tag, 4) = "part" Or Strings.Left(sourcenode1.Tag, 5) = "space")) Then
                If Strings.Left(nd1a.Parent.Tag, 11) = "subcategory" Then
                    nd1a = nd1a.Parent
                End If
                sourcenode1.Remove()
                tasub_key()
                get_node_key(sourcenode1.Tag)
                ' The subcategory's children are cleared here because they are rebuilt from the
                ' database further down.
                nd1a.Nodes.Clear()
                ' The connection is reopened if closed, and rsest is closed so it can be opened
                ' again with a different query.
                If (ADODB.ObjectStateEnum.adStateClosed = dbestconn.State) Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
                If (ADODB.ObjectStateEnum.adStateOpen = rsest.State) Then rsest.Close()
                If (ADODB.ObjectStateEnum.adStateOpen = rsest.State) Then rsest.Close()

                ' Scans every item of the section for the largest field 0 and the largest field
                ' 15. Starting from the last row gives the scan a seed value.
                rsest.Open("select * from items where SectionNumber = " & Section_Number & " Order By  Tag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                rsest.MoveLast()
                iy = rsest.Fields(0).Value
                If Not IsDBNull(rsest.Fields(15).Value) Then maxorder = rsest.Fields(15).Value
                rsest.MoveFirst()
                Do Until rsest.EOF
                    iyy = rsest.Fields(0).Value
                    If Not IsDBNull(rsest.Fields(15).Value) Then
                        inta = rsest.Fields(15).Value
                    End If
                    If iyy > iy Then iy = iyy
                    If inta > maxorder Then maxorder = inta
                    rsest.MoveNext()
                Loop
                ' A zero maximum is raised to 1, so the moved row then gets 2.
                If iy = 0 Then iy = 1
                If maxorder = 0 Then maxorder = 1
                rsest.MoveFirst()
                ' Finds the dragged row by comparing get_string's str1 with node_key. The row is
                ' given the subsection number and name, an order one past the section's maximum so
                ' it lands last, and a fresh field 0. targettag records its new tag.
                Do Until rsest.EOF
                    get_string()
                    If str1 = node_key Then
                        rsest.Fields(13).Value = subsectionNumber
                        rsest.Fields(14).Value = subsectionName
                        rsest.Fields(15).Value = maxorder + 1
                        rsest.Fields(0).Value = iy + 1
                        rsest.Update()
                        get_string()
                        targettag = stra1 & "~" & str1
                        Exit Do
                    End If
                    rsest.MoveNext()
                Loop
                tasub_key()
                If (ADODB.ObjectStateEnum.adStateClosed = dbestconn.State) Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
                If (ADODB.ObjectStateEnum.adStateOpen = rsest.State) Then rsest.Close()
                If (ADODB.ObjectStateEnum.adStateOpen = rsest.State) Then rsest.Close()
                ' Reloads only the rows of the target subsection and adds one child node per row.
                ' The child whose tag equals targettag becomes the new selection.
                rsest.Open("select * from items where SectionNumber = " & Section_Number & " and subsectionnumber = " & subsectionNumber & " Order By  Tag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                rsest.MoveFirst()
                Do Until rsest.EOF
                    If IsDBNull(rsest.Fields(3).Value) Then
                        stra = " "
                    Else
                        stra = rsest.Fields(3).Value
                    End If
                    nodea1 = nd1a.Nodes.Add(stra)
                    get_string()
                    nodea1.Tag = stra1 & "~" & str1
                    If nodea1.Tag = targettag Then
                        nd1a = nodea1
                        sourcenode1 = nodea1
                        newnode = sourcenode1
                        nodex1 = sourcenode1
                    End If
                    rsest.MoveNext()
                Loop
                nd1a = sourcenode1
                TreeView3.SelectedNode = sourcenode1
                nodex1 = sourcenode1
                nodeselected1 = nodex1
                TreeView3.SelectedNode.EnsureVisible()
                GoTo SHOWNODE
            ElseIf sourcenode1.Parent Is nd1a.Parent And Not sourcenode1 Is nd1a And (Strings.Left(sourcenode1.Tag, 4) = "part" Or Strings.Left(sourcenode1.Tag, 5) = "space") Then
                'If you are moving or copying a part in a subcat to a part in a subcat
                If Strings.Left(sourcenode1.Parent.Tag, 11) = "subcategory" And Strings.Left(nd1a.Parent.Tag, 11) = "subcategory" And sourcenode1.Parent Is nd1a.Parent Then GoTo RESUME10
                'move the part vertically
                nodeselected1 = nd1a
                ' The beep checks refuse drops that would put two space nodes next to each other,
                ' or a non-part on a space.
                If Strings.Left(nd1a.Tag, 5) = "space" And Not Strings.Left(sourcenode1.Tag, 4) = "part" Then
                    Beep()
                    Beep()
                    Beep()
                    Exit Sub
                End If
                If (Not nd1a.NextNode Is Nothing) Then
                    If Strings.Left(nd1a.NextNode.Tag, 5) = "space" And Not (nd1a.NextNode Is sourcenode1) And Not Strings.Left(nodex1.Tag, 4) = "part" Then
                        Beep()
                        Beep()
                        Beep()
                        Exit Sub
                    End If
                End If
                If Strings.Left(nodex1.Tag, 5) = "space" And Not nd1a.PrevNode Is Nothing Then
                    If Strings.Left(nd1a.PrevNode.Tag, 5) = "space" Then
                        Beep()
                        Beep()
                        Beep()
                        Exit Sub
                    End If
                End If
                ' If the dragged node sits between two spaces, removing it would make them
                ' adjacent, so the move is refused.
                If Not nodex1.NextNode Is Nothing And Not nodex1.PrevNode Is Nothing Then
                    If Strings.Left(sourcenode1.NextNode.Tag, 5) = "space" And Strings.Left(sourcenode1.PrevNode.Tag, 5) = "space" Then
                        Beep()
                        Beep()
                        Beep()
                        Exit Sub
                    End If
                End If
                ' parent1 is kept so the wrap-around pass below can restart at the first sibling.
                parent1 = nd1a.Parent
                sourcenode1.Remove()
                intx = nd1a.Index
                nd1a.Parent.Nodes.Insert(intx, sourcenode1)
                ' The current rsest row after findmatch is treated as the target's row. Its field
                ' 0 is saved in num1 for the dragged node, and the target itself moves down by
                ' one.
                findmatch(nd1a.Tag)
                get_node_key(sourcenode1.Tag)
                stra = node_key
                num1 = rsest.Fields(0).Value
                rsest.Fields(0).Value = rsest.Fields(0).Value + 1
                rsest.Update()
                get_string()
                nd1a.Tag = stra1 & "~" & str1
                rsest.MoveNext()
                If (Not nd1a.NextNode Is Nothing) Then
                    nd1a = nd1a.NextNode
                End If
                ' Raises field 0 on the rows after the target. Tags are rewritten only for
                ' category-level rows, where field 13 is null. Subcategory siblings are collapsed
                ' and emptied because their keys changed.
                Do Until rsest.EOF
                    get_string()
                    If Not str1 = stra Then
                        rsest.Fields(0).Value = rsest.Fields(0).Value + 1
                        rsest.Update()
                        get_string()
                        If IsDBNull(rsest.Fields(13).Value) Then nd1a.Tag = stra1 & "~" & str1
                        If Strings.Left(nd1a.Tag, 11) = "subcategory" Then
                            nd1a.Collapse()
                            nd1a.Nodes.Clear()
                            nd1a = nd1a.Nodes.Add("item")
                        End If
                    Else
                        ' The dragged row takes the target's old position num1. Its tag is rebuilt
                        ' in the long part-key form before the final renumbering.
                        rsest.Fields(0).Value = num1
                        rsest.Update()
                        stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strx & "_" & stry & "_" & str4
                        sourcenode1.Tag = stra1 & "~" & stra
                        newnode = sourcenode1
                        nodex1 = sourcenode1
                        GoTo RENUMBER
                    End If
                    rsest.MoveNext()
                    If (Not nd1a.NextNode Is Nothing) Then
                        nd1a = nd1a.NextNode
                    End If
                Loop
                ' Wrap-around pass for a dragged row that lay above the target. It restarts from
                ' the first record and the first sibling and applies the same shift.
                rsest.MoveFirst()
                nd1a = parent1.FirstNode
                Do Until rsest.EOF
                    get_string()
                    If Not str1 = stra Then
                        rsest.Fields(0).Value = rsest.Fields(0).Value + 1
                        rsest.Update()
                        get_string()
                        If IsDBNull(rsest.Fields(13).Value) Then nd1a.Tag = stra1 & "~" & str1
                        If Strings.Left(nd1a.Tag, 11) = "subcategory" Then
                            nd1a.Collapse()
                            nd1a.Nodes.Clear()
                            nd1a = nd1a.Nodes.Add("item")
                        End If
                    Else
                        rsest.Fields(0).Value = num1
                        rsest.Update()
                        Text1.Text = rsest.Fields(8).Value
                        stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strx & "_" & stry & "_" & str4
                        sourcenode1.Tag = stra1 & "~" & stra
                        newnode = sourcenode1
                        nodex1 = sourcenode1
                        GoTo RENUMBER
                    End If
                    Text1.Text = rsest.Fields(8).Value
                    rsest.MoveNext()
                    If Not nd1a.NextNode Is Nothing Then
                        nd1a = nd1a.NextNode
                    End If
                Loop
                newnode = sourcenode1
                nodex1 = newnode
            Else
                GoTo MOVECAT
            End If
        End If
' Rewrites field 0 as 1, 2, 3… in recordset order, closing gaps left by the shifts; for example 3,
' 4, 6 become 1, 2, 3. It walks the sibling nodes alongside, refreshing the tags of category-level
' rows.
RENUMBER:
        nd1a = sourcenode1
        open_rsestSql()
        rsest.MoveFirst()
        nd1a = nd1a.Parent.FirstNode
        d = 1
        Do Until rsest.EOF
            rsest.Fields(0).Value = d
            d = d + 1
            get_string()
            If IsDBNull(rsest.Fields(13).Value) Then nd1a.Tag = stra1 & "~" & str1
            If Strings.Left(nd1a.Tag, 11) = "subcategory" Then
                nd1a.Collapse()
                nd1a.Nodes.Clear()
                nd1a.Nodes.Add("item")
            End If
            rsest.MoveNext()
            If Not nd1a.NextNode Is Nothing Then
                nd1a = nd1a.NextNode
            End If
        Loop
        rsest.Close()
        dbestconn.Close()
        nodex1 = newnode
        GoTo SHOWNODE
MOVECAT:
        ' Only a category dropped on a different category is accepted here; anything else is
        ' rejected.
        If Not (Strings.Left(sourcenode1.Tag, 8) = "category" And Strings.Left(nd1a.Tag, 8) = "category" And Not sourcenode1 Is nd1a) Then GoTo BEEPIT3
        nodeselected1 = nd1a
        sourcenode1.Remove()
        intx = nd1a.Index
        nd1a.Parent.Nodes.Insert(intx, sourcenode1)
        ' Same shifting scheme, applied to field 8 (the category number). num1 is the target's
        ' number, taken from strc after findcatmatch.
        findcatmatch()
        num1 = strc
        get_node_key(sourcenode1.Tag)
        stra = node_key
        num3 = 0
        Do Until rsest.EOF
            num2 = rsest.Fields(8).Value
            rsest.Fields(8).Value = rsest.Fields(8).Value + 1
            rsest.Update()
            str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value
            nd1a.Tag = "category~" & str1
            nd1a.Collapse()
            nd1a.Nodes.Clear()
            nodea1 = nd1a.Nodes.Add("item")
            rsest.MoveNext()
            If rsest.EOF Then GoTo RESUME15
            Do While rsest.Fields(8).Value = num2
                rsest.Fields(8).Value = rsest.Fields(8).Value + 1
                rsest.Update()
                rsest.MoveNext()
                If rsest.EOF Then GoTo RESUME15
            Loop
            ' Reaching the dragged category's rows gives them num1, rebuilds the dragged node's
            ' tag as "category~" followed by the number and field 9, and empties the node's
            ' children.
            If rsest.Fields(8).Value & "_" & rsest.Fields(9).Value = stra Then
                num2 = rsest.Fields(8).Value
                rsest.Fields(8).Value = num1
                sourcenode1.Tag = "category~" & num1 & "_" & rsest.Fields(9).Value
                sourcenode1.Collapse()
                sourcenode1.Nodes.Clear()
                nodea1 = sourcenode1.Nodes.Add("item")
                rsest.MoveNext()
                If rsest.EOF Then GoTo RESUME11
                Do While rsest.Fields(8).Value = num2
                    rsest.Fields(8).Value = num1
                    rsest.Update()
                    rsest.MoveNext()
                    If rsest.EOF Then GoTo RESUME11
                Loop
                GoTo RESUME11
            Else
                If (Not nd1a.NextNode Is Nothing) Then nd1a = nd1a.NextNode
            End If
        Loop
        GoTo BEEPIT3
' Wrap-around pass for a dragged category that lay above the target. It restarts from the first
' row and first sibling, shifting rows up until the dragged rows are found.
RESUME15:
        rsest.MoveFirst()
        nd1a = nd1a.Parent.FirstNode

        Do Until rsest.EOF
            If rsest.Fields(8).Value & "_" & rsest.Fields(9).Value = stra Then
                num2 = rsest.Fields(8).Value
                rsest.Fields(8).Value = num1
                sourcenode1.Tag = "category~" & num1 & "_" & rsest.Fields(9).Value
                sourcenode1.Collapse()
                sourcenode1.Nodes.Clear()
                nodea1 = sourcenode1.Nodes.Add("item")
                rsest.MoveNext()
                If rsest.EOF Then GoTo RESUME11
                Do While rsest.Fields(8).Value = num2
                    rsest.Fields(8).Value = num1
                    rsest.Update()
                    rsest.MoveNext()
                Loop
                GoTo RESUME11
            Else
                num2 = rsest.Fields(8).Value
                rsest.Fields(8).Value = rsest.Fields(8).Value + 1
                rsest.Update()
                str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value
                nd1a.Tag = "category~" & str1
                nd1a.Collapse()
                nd1a.Nodes.Clear()
                nodea1 = nd1a.Nodes.Add("item")
                rsest.MoveNext()
                If rsest.EOF Then GoTo RESUME11
                Do While rsest.Fields(8).Value = num2
                    rsest.Fields(8).Value = rsest.Fields(8).Value + 1
                    rsest.Update()
                    rsest.MoveNext()
                    If rsest.EOF Then GoTo RESUME11
                Loop
                If (Not nd1a.NextNode Is Nothing) Then
                    nd1a = nd1a.NextNode
                End If
            End If
        Loop

' Closes the recordset and connection and selects the moved category.
RESUME11:
        rsest.Close()
        dbestconn.Close()
        TreeView3.SelectedNode = sourcenode1
        TreeView3.SelectedNode.EnsureVisible()
' Fills the form from the selected node; the tag prefix picks which set of boxes is filled.
SHOWNODE:
        If nodex1 Is Nothing Then
            nodex1 = sourcenode1
        End If
        ' For a part, copies every field of the matched row into datasrcstr, turning nulls into 0,
        ' and then shows fixed field positions in the text boxes.
        If Strings.Left(nodex1.Tag, 4) = "part" Then
            TreeView3.SelectedNode = nodex1
            findmatch(nodex1.Tag)
            If rsest.EOF Then Exit Sub
            For a = 0 To rsest.Fields.Count - 1
                If IsDBNull(rsest.Fields(a).Value) Then
                    datasrcstr(a) = 0
                Else
                    datasrcstr(a) = rsest.Fields(a).Value
                End If
            Next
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
            close_rsest()
        End If
        ' For a category, shows the values left in strc and strx by findcat and clears the part
        ' boxes.
        If Strings.Left(nodex1.Tag, 8) = "category" Then
            nodeselected = nodex
            findcat()
            Text1.Text = strc
            txtSectionName(1).Text = strx
            Text2.Text = ""
            txtMfr(1).Text = ""
            txtCatalogno(1).Text = ""
            txtDescription(1).Text = ""
            txtUnit(1).Text = ""
            txtMatcost(1).Text = ""
            txtLabrate(1).Text = ""
            txtTax(1).Text = ""
            txtmarkup(1).Text = ""
        End If
        ' For a subcategory, shows section and subsection values set by findsubmatch and clears
        ' the part boxes.
        If Strings.Left(nodex1.Tag, 11) = "subcategory" Then
            nodeselected1 = nodex1
            findsubmatch()
            rsest.Close()
            Text1.Text = Section_Number
            txtSectionName(1).Text = section_Name
            Text2.Text = subsectionName
            txtMfr(1).Text = ""
            txtCatalogno(1).Text = ""
            txtDescription(1).Text = ""
            txtUnit(1).Text = ""
            txtMatcost(1).Text = ""
            txtLabrate(1).Text = ""
            txtTax(1).Text = ""
            txtmarkup(1).Text = ""
        End If
        close_rsest()
        shiftstate = 1
        TreeView3.SelectedNode = nodex1
        TreeView3.SelectedNode.EnsureVisible()
        Exit Sub
' Names both nodes in the message and reselects the dragged node. For the checks at the top, the
' tree has not been changed at this point.
BEEPIT3:
        MsgBox("Not able to move " & vbCr & vbCr & sourcenode1.Text & vbCr & vbCr & " To " & vbCr & vbCr & nd1a.Text, MsgBoxStyle.Exclamation, "Northwind Desk Solutions")
        TreeView3.SelectedNode = nodex1
        TreeView3.SelectedNode.EnsureVisible()
        Exit Sub
RESUME10:
        ' Cut and paste part
        If nodeselected1 Is sourcenode1.NextNode Then
            If sourcenode1.NextNode Is Nothing Then GoTo Place_A
            Exit Sub
        End If
Place_A:
        ' Applies the same spacing rules as the reorder branch above, refusing adjacent spaces.
        If Strings.Left(nd1a.Tag, 5) = "space" And Not Strings.Left(sourcenode1.Tag, 4) = "part" Then
            Beep()
            Beep()
            Beep()
            Exit Sub
        End If
        If Not nd1a.NextNode Is Nothing Then
            If Strings.Left(nd1a.NextNode.Tag, 5) = "space" And Not (nd1a.NextNode Is sourcenode1) And Not Strings.Left(nodex1.Tag, 4) = "part" Then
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
        If Not nodex1.NextNode Is Nothing And Not nodex1.PrevNode Is Nothing Then
            If Strings.Left(sourcenode1.NextNode.Tag, 5) = "space" And Strings.Left(sourcenode1.PrevNode.Tag, 5) = "space" Then
                Beep()
                Beep()
                Beep()
                Exit Sub
            End If
        End If
        nodeselected1 = nd1a
        sourcenode1.Remove()
        intx = nd1a.Index
        nd1a.Parent.Nodes.Insert(intx, sourcenode1)
        ' Inside one subcategory the order is kept in field 15 as well as field 0. The target's
        ' values are saved in num1 and num2 for the dragged row, and both fields are raised by one
        ' on the target.
        findmatch_ordersubtag()
        get_node_key(sourcenode1.Tag)
        stra = node_key
        num1 = rsest.Fields(15).Value
        num2 = rsest.Fields(0).Value
        rsest.Fields(15).Value = rsest.Fields(15).Value + 1
        rsest.Fields(0).Value = rsest.Fields(0).Value + 1
        rsest.Update()
        get_string()
        nd1a.Tag = stra1 & "~" & str1
        rsest.MoveNext()
        If Not nd1a.NextNode Is Nothing Then
            nd1a = nd1a.NextNode
        End If

        ' Shifts the rows after the target and refreshes each sibling tag. On reaching the dragged
        ' row it gives that row the saved num1 and num2.
        Do Until rsest.EOF
            get_string()
            If Not str1 = stra Then
                rsest.Fields(15).Value = rsest.Fields(15).Value + 1
                rsest.Fields(0).Value = rsest.Fields(0).Value + 1
                rsest.Update()
                get_string()
                nd1a.Tag = stra1 & "~" & str1
            Else
                rsest.Fields(15).Value = num1
                rsest.Fields(0).Value = num2
                rsest.Update()
                get_string()
                sourcenode1.Tag = stra1 & "~" & str1
                newnode = sourcenode1
                nodex1 = sourcenode1
                GoTo RESUME12
            End If

            rsest.MoveNext()
            If Not nd1a.NextNode Is Nothing Then
                nd1a = nd1a.NextNode
            End If
        Loop

        ' Wrap-around pass when the dragged part lay above the target; it restarts from the first
        ' row and first sibling.
        rsest.MoveFirst()
        nd1a = nd1a.Parent.FirstNode

        Do Until rsest.EOF
            get_string()
            If Not str1 = stra Then
                rsest.Fields(15).Value = rsest.Fields(15).Value + 1
                rsest.Fields(0).Value = rsest.Fields(0).Value + 1
                rsest.Update()
                get_string()
                nd1a.Tag = stra1 & "~" & str1
            Else
                rsest.Fields(15).Value = num1
                rsest.Fields(0).Value = num2
                rsest.Update()
                get_string()
                sourcenode1.Tag = stra1 & "~" & str1
                newnode = sourcenode1
                nodex1 = sourcenode1
                GoTo RESUME12
            End If
            rsest.MoveNext()
            If (Not nd1a.NextNode Is Nothing) Then
                nd1a = nd1a.NextNode
            End If
        Loop
        newnode = sourcenode1
        nodex1 = newnode
' Rewrites field 15 as 1, 2, 3… across the subcategory's rows in recordset order and rebuilds
' every sibling tag to match. Example: orders 2, 3, 5 become 1, 2, 3.
RESUME12:
        findsubcat()
        rsest.MoveFirst()
        nd1a = nd1a.Parent.FirstNode
        d = 1
        Do Until rsest.EOF
            rsest.Fields(15).Value = d
            rsest.Update()
            get_string()
            nd1a.Tag = stra1 & "~" & str1
            d = d + 1
            rsest.MoveNext()
            If Not nd1a.NextNode Is Nothing Then nd1a = nd1a.NextNode
        Loop

        rsest.Close()
        dbestconn.Close()
        nodex1 = newnode
        GoTo SHOWNODE
' On any runtime error, shows the message and number, clears the tree and reloads it through
' load_categorys. It then reselects nd1a if it is set.
RESUME4:
        MsgBox(Err.Description & "  " & Err.Number)
        Err.Clear()
        TreeView3.Nodes.Clear()
        load_categorys()
        TreeView3.Focus()
        If Not nd1a Is Nothing Then
            TreeView3.SelectedNode = nd1a
        End If

    End Sub
End Class
