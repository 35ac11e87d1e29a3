' Reorders nodes in the TV3 tree and updates the items recordset so the stored numbering follows
' the new tree order. The subcategory routine moves sourcenode1 in front of the drop target nd1a
' under the same parent. It gives the source the target's field 13 number and shifts the records
' it passes by one, then hands off to a group or category rearrangement routine. The item routine
' clears a record's subcategory fields, gives it a new field 0 number and places the node among
' nd1a's children. Both routines depend on form-level state (sourcenode1, nodex1, nd1a, rsest,
' node_key) being set before they are called.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Public Class TV3
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves subcategory node sourcenode1 to sit just before nd1a under the same parent, then
    ''' renumbers field 13 in the items recordset so the stored order follows the tree; the moving
    ''' flag is raised for the duration.
    ''' </summary>
    Private Sub rearagging_subcategories_under_same_category_OR_Group()

        moving = True
        On Error GoTo eee1


        ' If the source already sits directly before the target, the drop changes nothing, so the
        ' old selection is restored and no records are touched.
        If nodex1.NextNode IsNot Nothing Then
            If nd1a Is nodex1.NextNode Then
                TreeView3.SelectedNode = nodex1
                TreeView3.SelectedNode.EnsureVisible()
                moving = False
                Exit Sub
            End If
        End If


        Dim nd6 As TreeNode
        ' The node is held in nd6 across Remove and Insert so the same node object, with its
        ' children, is reinserted.
        nd6 = sourcenode1
        nodeselected1 = nd1a

        sourcenode1.Remove()

        ' The index is read after the removal, so when the source was above the target it already
        ' accounts for the gap the source left.
        intx = nd1a.Index
        nd1a.Parent.Nodes.Insert(intx, nd6)

        sourcenode1 = nd6
        ' Only a group parent reloads rsest here, filtered to one section and group and ordered so
        ' records of the same subcategory are contiguous.
        If Microsoft.VisualBasic.Left(nd1a.Parent.Tag, 5) = "group" Then
            disect_group_tag(nd1a.Parent.Tag)
            intx = GroupNumber
            inta = Section_Number

            'if the dbestconn connection is closed then open it

            If dbestconn.State = 0 Then 'Closed
                dbestconn.Open(dftprovstring & "Data Source=" & datapath)
            End If

            'if the rsest recordset is open then close it

            If rsest.State = 1 Then 'is open
                rsest.Close()
            End If

            'Open recordset using dbestconn

            rsest.Open("select * from [items] where [SectionNumber] = " & inta & " and [GroupNumber] = " & CShort(GroupNumber) & " " & "Order By SectionNumber,  SubSectionNumber,Tag,  subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

            get_node_key(nodeselected1.Tag)
            stra = node_key


            ' Finds the record behind the target node by rebuilding its key from fields 8, 9, 13
            ' and 14 with "_" for a missing subcategory, e.g. 2_3_4_1; the loop stops with rsest
            ' positioned on that record.
            Do Until rsest.EOF
                If Not IsDBNull(rsest.Fields(13).Value) Then
                    strc = rsest.Fields(13).Value
                    strd = rsest.Fields(14).Value
                Else
                    strc = "_"
                    strd = "_"
                End If

                nodekey = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd
                If nodekey = stra Then
                    nodekey = rsest.Fields(3).Value
                    Exit Do
                End If
                rsest.MoveNext()
            Loop
        ElseIf Microsoft.VisualBasic.Left(nd1a.Parent.Tag, 8) = "category" Then

            ' no_match is cleared first so the message reflects only this lookup.
            no_match = False
            findsubcatmatch(nd1a)

            If no_match Then MsgBox("no match")
        End If


        ' num1 is the subcategory number of the record rsest is positioned on, which in the group
        ' branch is the target found above; the source will take this number.
        num1 = rsest.Fields(13).Value
        get_node_key(sourcenode1.Tag)
        stra2 = node_key

        ' First pass walks down from the target, bumping each subcategory's number by one and
        ' retagging the matching sibling node; the inner While moves the remaining records that
        ' shared the old number num2. Example: target at 4 and next at 5 become 5 and 6.
        Do Until rsest.EOF
            num2 = rsest.Fields(13).Value
            rsest.Fields(13).Value = rsest.Fields(13).Value + 1
            rsest.Update()

            str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
            ' Retagging collapses the node and replaces its children with a single "item" child,
            ' so its contents are rebuilt under the new key.
            nd1a.Tag = "subcategory~" & str1
            nd1a.Collapse()
            nd1a.Nodes.Clear()
            nd1a.Nodes.Add("item")
            rsest.MoveNext()
            If rsest.EOF Then Exit Do
            While rsest.Fields(13).Value = num2
                rsest.Fields(13).Value = rsest.Fields(13).Value + 1
                rsest.Update()
                rsest.MoveNext()
                If rsest.EOF Then Exit Do
            End While
            str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
            ' When the scan reaches the source's records, compared before they are bumped, they
            ' get num1 instead, which places the source ahead of the target.
            If str1 = stra2 Then
                num2 = rsest.Fields(13).Value
                rsest.Fields(13).Value = num1
                rsest.Update()
                str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                sourcenode1.Tag = "subcategory~" & str1
                Dim stra = "subcategory~" & str1
                sourcenode1.Collapse()
                sourcenode1.Nodes.Clear()
                sourcenode1.Nodes.Add("item")
                Dim nd = sourcenode1
                nodex1 = sourcenode1
                rsest.MoveNext()
                If rsest.EOF Then
                    GoTo end1
                End If
                ' If the source's records run to the end of the recordset, the_exit is called and
                ' the rearrangement routines below are not reached.
                Do While rsest.Fields(13).Value = num2
                    rsest.Fields(13).Value = num1
                    rsest.Update()
                    rsest.MoveNext()
                    If rsest.EOF Then
                        the_exit()
                        Exit Sub
                    End If
                Loop
                GoTo end1
            End If
            If nd1a.NextNode IsNot Nothing Then nd1a = nd1a.NextNode
        Loop
        ' Reaching the end without meeting the source means it lay above the target; a second pass
        ' from the top finds it and gives it num1, while the records from the target down keep
        ' their bumped numbers.
        rsest.MoveFirst()

        nd1a = nd1a.Parent.FirstNode

        ' Leading records with no subcategory number are skipped, advancing nd1a in step with
        ' them.
        Do While IsDBNull(rsest.Fields(13).Value)
            rsest.MoveNext()
            If nd1a.NextNode IsNot Nothing Then nd1a = nd1a.NextNode
        Loop

        Do Until rsest.EOF
            str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
            If str1 = stra2 Then

                num2 = rsest.Fields(13).Value
                rsest.Fields(13).Value = num1
                rsest.Update()
                str1 = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                sourcenode1.Tag = "subcategory~" & str1
                Dim stra = "subcategory~" & str1
                sourcenode1.Collapse()
                sourcenode1.Nodes.Clear()
                sourcenode1.Nodes.Add("item")
                Dim nd = sourcenode1
                nodex1 = sourcenode1
                rsest.MoveNext()
                If rsest.EOF Then
                    Exit Do
                End If
                While rsest.Fields(13).Value = num2
                    rsest.Fields(13).Value = num1
                    rsest.Update()
                    rsest.MoveNext()
                    If rsest.EOF Then
                        Exit Do
                    End If
                End While

            End If
            rsest.MoveNext()

        Loop

end1:



        ' Control passes to the group or category rearrangement routine according to the parent's
        ' tag.
        If Microsoft.VisualBasic.Left(nd1a.Parent.Tag, 5) = "group" Then
            rearrange_subsections_group()
            Exit Sub
        Else
            rearrange_subsections_category()
            Exit Sub
        End If

' Any runtime error in the routine lands here and is reported in a message box.
eee1:
        MsgBox(Err.Description)

    End Sub
    ''' <summary>
    ''' Turns the dragged subcategory item into a plain part of the category node nd1a.
    ''' </summary>
    Private Sub moving_subcat_item_to_category()

        Dim bool1 As Boolean
        Dim nd2 As TreeNode
        Dim parentTag As String
        Dim partKey As String

        ' When the moved node is the only node under its parent, that parent is marked for
        ' removal, or the grandparent when it is a group with exactly two descendants (the parent
        ' and this node), so no empty container remains.
        If nodex1.Parent.GetNodeCount(True) = 1 Then
            If nodex1.Parent.Parent.GetNodeCount(True) = 2 _
            And Microsoft.VisualBasic.Left(nodex1.Parent.Parent.Tag, 5) = "group" Then
                bool1 = True
                nd2 = nodex1.Parent.Parent
                parentTag = nodex1.Parent.Parent.Tag
            Else
                bool1 = True
                nd2 = nodex1.Parent
                parentTag = (nodex1.Parent.Tag)
            End If
        End If


        nodex1.Remove()
        open_rsestSql()


        ' Nothing is changed when the recordset opened by open_rsestSql is empty.
        a = rsest.RecordCount
        If a = 0 Then Exit Sub

        Dim intu As Short
        Dim int1 As Short

        ' int1 ends as the largest field 0 value, and the moved item is given the next value.
        int1 = rsest.Fields(0).Value
        rsest.MoveFirst()
        Do Until rsest.EOF
            intu = rsest.Fields(0).Value
            If intu > int1 Then int1 = intu

            rsest.MoveNext()
        Loop




        inta = rsest.Fields.Count
        a = rsest.RecordCount
        If a = 0 Then Exit Sub
        ' node_key is the source's key; each record's key is rebuilt in the same ten-field order,
        ' with "_" for null fields and a space for a null field 3, until one matches.
        get_node_key(sourcenode1.Tag)


        rsest.MoveFirst()

        Do Until rsest.EOF

            If Not IsDBNull(rsest.Fields(16).Value) Then stre = rsest.Fields(16).Value Else stre = "_"
            If Not IsDBNull(rsest.Fields(17).Value) Then strg = rsest.Fields(17).Value Else strg = "_"
            If Not IsDBNull(rsest.Fields(18).Value) Then strf = rsest.Fields(18).Value Else strf = "_"
            If IsDBNull(rsest.Fields(3).Value) Then str3 = " " Else str3 = rsest.Fields(3).Value
            If IsDBNull(rsest.Fields(13).Value) Then strx = "_" Else strx = rsest.Fields(13).Value
            If IsDBNull(rsest.Fields(14).Value) Then stry = "_" Else stry = rsest.Fields(14).Value
            If IsDBNull(rsest.Fields(15).Value) Then str4 = "_" Else str4 = rsest.Fields(15).Value

            nodestr = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strx & "_" & stry & "_" & str4 & "_" & stre & "_" & strg & "_" & strf
            If node_key = nodestr Then
                ' The match gets the next field 0 number above the largest found and loses its
                ' subcategory fields 13 to 18.
                rsest.Fields(0).Value = int1 + 1
                rsest.Fields(13).Value = System.DBNull.Value
                rsest.Fields(14).Value = System.DBNull.Value
                rsest.Fields(15).Value = System.DBNull.Value
                rsest.Fields(16).Value = System.DBNull.Value
                rsest.Fields(17).Value = System.DBNull.Value
                rsest.Fields(18).Value = System.DBNull.Value

                ' partKey is the record's new key: the twelve trailing underscores are the six
                ' separators plus the six "_" placeholders that the now-null fields produce in the
                ' key format above.
                partKey = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & "_" & "_" & "_" & "_" & "_" & "_" & "_" & "_" & "_" & "_" & "_"
                rsest.Update()
                GoTo found1
            End If

            rsest.MoveNext()
        Loop
        Exit Sub

found1:
        Dim nd1b As TreeNode
        nd1b = nd1a
        nd1a = nd1a.FirstNode
        Dim nd3 = sourcenode1
        ' The part is inserted before the first child tagged as a subcategory, so plain parts stay
        ' above subcategories; with none, it is appended at the end.
        Do Until nd1a Is Nothing
            If Microsoft.VisualBasic.Left(nd1a.Tag, 11) = "subcategory" Then
                intx = nd1a.Index
                nd1b.Nodes.Insert(intx, nd3)
                nd3.Tag = "part~" & partKey
                Exit Do
            End If

            nd1a = nd1a.NextNode
        Loop
        If nd1a Is Nothing Then
            nd1b.Nodes.Add(nd3)
            nd3.Tag = "part~" & partKey
        End If

        sourcenode1 = nd3

        ' The emptied parent or group chosen at the start is removed only after the node has been
        ' reattached.
        If bool1 Then
            nd2.Remove()
        End If

        sourcenode1 = nd3
        TreeView3.SelectedNode = sourcenode1
        TreeView3.SelectedNode.EnsureVisible()
        nodeselected1 = sourcenode1
        the_endd()


    End Sub
	Private Sub MenuItem3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem3.Click

        TreeView3.ExpandAll()

    End Sub
    Private Sub MenuItem4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem4.Click


        TreeView3.CollapseAll()

    End Sub
    Private Sub MenuItem6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        renumber_tags()


    End Sub

End Class
