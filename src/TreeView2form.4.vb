' Handles label edits on TreeView3 nodes and the start of drags from that tree. Each node's Tag
' holds a kind prefix (space, category, part or subcategory), then "~", then an
' underscore-separated key. A rename writes the new label into the matching rows of the items
' table through the shared ADO connection dbestconn and recordset rsest. It then rebuilds the Tags
' of the edited node and its children so they keep matching those rows. Children are paired with
' rows by position, so the tree order must follow the query's sort order.
Option Strict Off
Option Explicit On
#Region "Imports"
Imports ADODB
Imports Microsoft.VisualBasic.Compatibility
#End Region

Partial Friend Class TreeView2form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read by ItemDrag, which starts a drag only while this holds 2.
    ''' </summary>
    Private shiftstate As Short

    ''' <summary>
    ''' Handles a finished label edit according to the Tag prefix. It uses the form-level scratch
    ''' variables and nodeselected1, and any runtime error goes to errhandler.
    ''' </summary>
    Private Sub TreeView3_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView3.AfterLabelEdit
        On Error GoTo errhandler

        ' An empty label keeps the old text and writes nothing.
        If e.Label = "" Then
            e.CancelEdit = True
            Exit Sub
        End If

        Dim labelText As String
        Dim previousText As String = e.Node.Text

        ' Labels are capped at 35 characters, so a 40-character entry keeps its first 35.
        ' CancelEdit stops the tree from putting the full e.Label over the shortened text set
        ' below.
        If Len(e.Label) > 35 Then
            labelText = Strings.Left(e.Label, 35)
            e.CancelEdit = True
        Else
            labelText = e.Label
        End If

        nodeselected1 = e.Node
        nodeselected1.Text = labelText

        ' The node text was changed above, so a "space" node gets its previous label back, since no
        ' record is written.
        If Strings.Left(nodeselected1.Tag, 5) = "space" Then
            nodeselected1.Text = previousText
            e.CancelEdit = True
            Beep()
            Beep()
            Beep()
            Exit Sub
        ElseIf Strings.Left(nodeselected1.Tag, 8) = "category" Then
            ' get_node_key leaves the Tag's key in node_key. Its first underscore-delimited
            ' segment is the section number, so the key "3_Walls" gives strc "3".
            get_node_key(nodeselected1.Tag)

            stra = node_key
            intx = Len(stra)
            'section no
            c = 1

            intx = 0
            strc = ""
            ' Grows a prefix one character at a time and keeps each character until the first
            ' underscore, so strc ends up holding the leading segment.
            Do While c <> 0
                intx = intx + 1
                strb = Strings.Left(stra, intx)
                strx = Strings.Right(strb, 1)

                If strx = "_" Then
                    c = 0
                Else
                    strc = strc & strx
                End If ' strx
            Loop
            ' The connection is opened only when it is closed. rsest is shared by every branch, so
            ' it is closed before being reopened.
            If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)

            If rsest.State = 1 Then rsest.Close()
            ' A non-numeric prefix makes CShort fail; errhandler reports it and the handler ends.
            rsest.Open("select * from items where SectionNumber = " & CShort(strc) &
                                                " Order By SectionNumber,subsectionnumber,Tag,subtag", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
            ' MoveFirst raises an error on an empty result, which ends in errhandler.
            rsest.MoveFirst()
            intx = rsest.RecordCount

            ' Field 8 is the section number, and field 9 is what this branch renames, so the
            ' category Tag becomes field8_label.
            str1 = rsest.Fields(8).Value & "_" & labelText
            nodeselected1.Tag = "category~" & str1

            nodeselected1.Text = labelText
            Dim rr As Boolean = False

            ' The nth child is paired with the nth row in SectionNumber, subsectionnumber order.
            nd1a = nodeselected1.FirstNode

            stra = nd1a.Tag
            Me.txtSectionName.Item(1).Text = labelText
            Text1.Text = strc


            Do While rsest.EOF = False
                ' Rows with no field 13 value belong directly to the category. Their field 9 takes
                ' the label, and the child Tag is rebuilt with six empty trailing segments,
                ' keeping a space child a space. ADO saves the edited row when the cursor moves.
                If IsDBNull(rsest.Fields(13).Value) = True Then
                    rsest.Fields(9).Value = labelText

                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & rsest.Fields(3).Value & "_" & labelText & "_" & "_" & "_" & "_" & "_" & "_"

                    If Strings.Left(nd1a.Tag, 5) = "space" Then
                        nd1a.Tag = "space~" & stra
                    Else
                        nd1a.Tag = "part~" & stra
                    End If

                Else
                    ' The first row with a field 13 value ends the direct children. It is saved,
                    ' and the remaining siblings are then handled as subcategories.
                    rsest.Update()
                    rsest.Close()
                    Do
                        ' A sibling that is not a subcategory ends the handler at once.
                        If Strings.Left(nd1a.Tag, 11) = "subcategory" Then

                            nodeselected1 = nd1a
                            ' findsubmatch works from nodeselected1, and rsest is read straight
                            ' after it, as the rows for that subcategory.
                            findsubmatch()
                            rsest.MoveFirst()
                            Dim tni As System.Windows.Forms.TreeNode = nd1a.FirstNode
                            rsest.Fields(9).Value = labelText
                            ' The subcategory Tag keeps the field8_name_field13_field14 form that
                            ' the subcategory branch parses.
                            nd1a.Tag = "subcategory~" & rsest.Fields(8).Value & "_" & labelText & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value

                            Do While rsest.EOF = False
                                rsest.Fields(9).Value = labelText
                                stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & rsest.Fields(3).Value & "_" & labelText & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value & "_" & rsest.Fields(15).Value
                                If Strings.Left(tni.Tag, 5) = "space" Then
                                    tni.Tag = "space~" & stra
                                Else
                                    tni.Tag = "part~" & stra
                                End If
                                ' If there are more rows than children, tni stays on the last
                                ' child, so later rows rewrite that same Tag.
                                If tni.NextNode IsNot Nothing Then
                                    tni = tni.NextNode
                                End If

                                rsest.MoveNext()
                            Loop

                        Else
                            Exit Sub
                        End If
                        If nd1a.NextNode IsNot Nothing Then
                            nd1a = nd1a.NextNode
                        Else
                            Exit Do
                        End If ' If nd1a.NextNode IsNot Nothing
                    Loop
                    rsest.Close()

                    Exit Sub
                End If

                ' nd1a advances in step with the rows and stays on the last child when the
                ' children run out.
                If nd1a.NextNode IsNot Nothing Then
                    nd1a = nd1a.NextNode
                End If

                rsest.MoveNext()
            Loop
            close_rsest()


            ' Puts the edited node back as the selection after the rewrite.
            TreeView3.SelectedNode = e.Node

        ElseIf Strings.Left(nodeselected1.Tag, 4) = "part" Then
            get_node_key(nodeselected1.Tag)
            stra = node_key
            intx = Len(stra)
            'section no
            c = 1

            ' Uses the same leading-segment scan as the category branch, giving the section number
            ' for the query.
            inty = 0
            strc = ""
            Do While c <> 0
                inty = inty + 1
                strb = Strings.Left(stra, inty)
                strx = Strings.Right(strb, 1)

                If strx = "_" Then
                    c = 0
                Else
                    strc = strc & strx
                End If ' strx
            Loop
            If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)

            If rsest.State = 1 Then rsest.Close()
            ' This sort order is independent of child position, because a part is matched by its
            ' key, not by its place.
            rsest.Open("select * from items where SectionNumber = " & CShort(strc) &
                                                " Order By  SectionNumber, Tag, SubSectionNumber, subtag", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

            rsest.MoveFirst()

            ' Rebuilds each row's key the way part Tags are written, with "_" for null fields, and
            ' compares it to the node's key. A row with fields 13 to 15 null ends in its field 9
            ' value followed by six underscores, the same tail the category branch writes.
            Do While rsest.EOF = False
                If IsDBNull(rsest.Fields(3).Value) = False Then
                    str3 = rsest.Fields(3).Value
                Else
                    str3 = "_"
                End If

                If IsDBNull(rsest.Fields(13).Value) = False Then
                    ' strc is reused here, since the section number it held is no longer needed
                    ' once the query is open.
                    strc = rsest.Fields(13).Value
                Else
                    strc = "_"
                End If

                If IsDBNull(rsest.Fields(14).Value) = False Then
                    strd = rsest.Fields(14).Value
                Else
                    strd = "_"
                End If

                If IsDBNull(rsest.Fields(15).Value) = False Then
                    str2 = rsest.Fields(15).Value
                Else
                    str2 = "_"
                End If

                strb = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2
                If strb = stra Then
                    ' Only the first matching row gets the new field 3 value. If no row matches,
                    ' the loop ends with nothing written.
                    rsest.Fields(3).Value = labelText
                    rsest.Update()

                    nodeselected1.Tag = "part~" & (rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & rsest.Fields(3).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2)

                    Me.txtDescription.Item(1).Text = labelText

                    close_rsest()
                    Exit Sub
                Else
                    rsest.MoveNext()
                End If
            Loop
        ElseIf Strings.Left(nodeselected1.Tag, 11) = "subcategory" Then
            ' The key has the form section_sectionName_subNumber_subName and is parsed from the
            ' right.
            get_node_key(nodeselected1.Tag)
            stra = node_key
            intx = Len(stra)
            a = 1

            c = 1

            inty = 0
            strc = ""
            ' The variable a counts the characters consumed plus one. For "3_Walls_2_Doors" (15
            ' characters), the underscore is found 6 characters from the right, so strc becomes
            ' "Doors" and a ends at 7.
            Do While c <> 0

                inty = inty + 1
                strb = Strings.Right(stra, inty)
                strx = Strings.Left(strb, 1)
                If strx = "_" Then
                    c = 0
                    strc = Strings.Right(stra, (a - 1))
                End If
                a = a + 1
            Loop
            subsectionName = strc

            ' Left(stra, 15-7+1) keeps 9 characters and leaves "3_Walls_2".
            stra = Strings.Left(stra, (intx - a) + 1)

            inty = 0
            c = 1
            b = 1
            ' a keeps counting across this loop, so the next cut still uses the original length.
            ' "2" is found after 2 steps, a reaches 9, and Left(stra, 7) leaves "3_Walls".
            Do While c <> 0

                inty = inty + 1
                strb = Strings.Right(stra, inty)
                strx = Strings.Left(strb, 1)
                If strx = "_" Then
                    c = 0
                    strc = Strings.Right(stra, (b - 1))
                End If
                a = a + 1
                b = b + 1
            Loop
            subsectionNumber = CShort(strc)

            stra = Strings.Left(stra, (intx - a) + 1)
            'section no
            inty = 0
            c = 1
            b = 1
            ' The third scan gives the section name, "Walls" in the example.
            Do While c <> 0

                inty = inty + 1
                strb = Strings.Right(stra, inty)
                strx = Strings.Left(strb, 1)
                If strx = "_" Then
                    c = 0
                    strc = Strings.Right(stra, (b - 1))
                End If
                a = a + 1
                b = b + 1
            Loop
            section_Name = strc
            ' The section number comes from the left end of the full key, "3" here.
            stra = node_key

            intx = Len(stra)
            'section no
            c = 1

            inty = 0
            strc = ""
            Do While c <> 0
                inty = inty + 1
                strb = Strings.Left(stra, inty)
                strx = Strings.Right(strb, 1)

                If strx = "_" Then
                    c = 0
                Else
                    strc = strc & strx
                End If ' strx
            Loop
            Section_Number = CShort(strc)
            If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)

            If rsest.State = 1 Then rsest.Close()
            rsest.Open("select * from items where SectionNumber = " & Section_Number &
                        "  And SubSectionNumber = " & subsectionNumber &
                        " Order By SectionNumber,  SubSectionNumber,Tag,subtag", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
            rsest.MoveFirst()

            nd1a = nodeselected1.FirstNode
            ' The subcategory Tag is rebuilt from the first row, with the new label as its last
            ' segment.
            stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & labelText
            nodeselected1.Tag = "subcategory~" & stra

            Do While rsest.EOF = False
                ' Field 14 is renamed in every row. A null field 3 becomes a space and a null
                ' field 15 becomes "_" in the child Tags.
                rsest.Fields(14).Value = labelText
                stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & IIf(IsDBNull(rsest.Fields(3).Value), " ", rsest.Fields(3).Value) & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & labelText & "_" & IIf(IsDBNull(rsest.Fields(15).Value), "_", rsest.Fields(15).Value)
                If Strings.Left(nd1a.Tag, 5) = "space" Then
                    nd1a.Tag = "space~" & stra
                Else
                    nd1a.Tag = "part~" & stra
                End If
                rsest.MoveNext()
                If nd1a.NextNode IsNot Nothing Then
                    nd1a = nd1a.NextNode
                End If
            Loop

            rsest.Close()
        End If

        TreeView3.SelectedNode = e.Node
        Exit Sub
errhandler:

        ' Reports the error's text and number, and the handler then ends.
        MsgBox("The Following Error Occured While Processing Requested Operation " & vbCr & Err.Description & "  " & Err.Number)

        ' Processing stops after the error is reported; later steps do not run.
        Exit Sub

    End Sub

    ''' <summary>
    ''' Starts a move drag of the pressed node, but only for the left button while shiftstate is 2.
    ''' The dragged node is kept in sourcenode1, and draging is set.
    ''' </summary>
    Private Sub TreeView3_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView3.ItemDrag
        sourcenode1 = e.Item
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            If shiftstate = 2 Then

                If sourcenode1 Is Nothing Then Exit Sub
                draging = True
                DoDragDrop(e.Item, DragDropEffects.Move)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts every drag entering the tree as a move.
    ''' </summary>
    Private Sub TreeView3_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView3.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
End Class
