' Fills a tree view lazily from database rows and opens a filtered item recordset for a group's
' subcategory. When a "group" or "category" node expands, the handler opens the shared recordset
' rsest through open_group or open_category and walks it. Each row becomes a child node tagged
' "group~", "subcategory~", "part~" or "space~" followed by underscore-joined field values.
' Consecutive rows with the same group or subcategory number are folded into one node, and those
' nodes get a placeholder "item" child so they can be expanded in turn. State passes through
' form-level fields such as rsest, nodex1 and prevnode1 and through the form's text boxes.
Partial Friend Class TV2Assemblys
    Inherits System.Windows.Forms.Form

    Private Sub TreeView1_BeforeExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
        ' The handler at the end sends error 91 back to setnode and error 35601 to the following
        ' statement. Any other error shows its description and exits through finish, which
        ' restores the cursor.
        On Error GoTo ErrorHandler

        Dim node1 As TreeNode


        node1 = e.Node

        If Strings.Left(node1.Tag, 3) = "mdb" Then
        End If

        Me.Cursor = Cursors.WaitCursor

        sourcenode1 = e.Node

        cleartext()
        nodeselected1 = e.Node
        nodex1 = e.Node

        If Strings.Left(e.Node.Tag, 8) = "category" Then
            On Error GoTo ErrorHandler
            If IsDBNull(prevnode1) Then prevnode1 = e.Node

            ' Collapsing the previously expanded category keeps only one category open at a time;
            ' prevnode1 then records the newly opened one.
            If prevnode1 Is e.Node Then
            Else
                prevnode1.Collapse()
            End If
setnode:
            nodex1 = e.Node
            prevnode1 = e.Node
        End If

        If Strings.Left(nodex1.Tag, 5) = "group" Then
            ' A node that has not been filled holds only its "item" placeholder, giving a count of
            ' 1, so it is cleared and filled. A count above 1 means it was filled before, and its
            ' children are kept.
            If nodex1.GetNodeCount(True) > 1 Then

                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            nodex1.Nodes.Clear()

            Call open_group(nodex1.Tag)

            ' An empty result leaves BOF true, so no child is added.
            If rsest.BOF = True Then GoTo finish
            rsest.MoveFirst()
            Do Until rsest.EOF

                ' A row with a subcategory number in field 13 becomes one subcategory node. The
                ' inner loop skips the rows after it that share that number. For field 13 values
                ' 4, 4, 7, the second 4 is skipped and the loop stops on 7, which the outer loop
                ' turns into a second node. This only merges runs of adjacent rows.
                If Not IsDBNull(rsest.Fields(13).Value) Then
                    strb = rsest.Fields(13).Value
                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value

                    nodea1 = nodex1.Nodes.Add(rsest.Fields(14).Value)
                    nodea1.Tag = "subcategory~" + stra
                    nodea1.ForeColor = Color.DarkSlateBlue
                    ' The placeholder child gives the node an expand marker, so expanding it
                    ' raises BeforeExpand again, where it is cleared and filled.
                    noder1 = nodea1.Nodes.Add("item")
                    rsest.MoveNext()
                    Do Until rsest.EOF
                        If rsest.Fields(13).Value = CShort(strb) Then
                            rsest.MoveNext()
                        Else
                            strb = rsest.Fields(13).Value
                            Exit Do

                        End If
                    Loop
                Else


                    ' A row with no subcategory becomes a leaf node: "part" showing field 3, or
                    ' "space" showing a blank when field 3 is null.
                    If Not IsDBNull(rsest.Fields(3).Value) Then
                        strb = rsest.Fields(3).Value
                        stra1 = "part"
                    Else
                        strb = " "
                        stra1 = "space"
                    End If
                    nodea1 = nodex1.Nodes.Add(strb)
                    ' Only field 16 is tested. When it is null, fields 16 to 18 are all replaced
                    ' by "_".
                    If Not IsDBNull(rsest.Fields(16).Value) Then
                        stre = rsest.Fields(16).Value
                        strg = rsest.Fields(17).Value
                        strf = rsest.Fields(18).Value
                    Else
                        stre = "_"
                        strg = "_"
                        strf = "_"
                    End If

                    If Not IsDBNull(rsest.Fields(13).Value) Then
                        strc = rsest.Fields(13).Value
                        strd = rsest.Fields(14).Value
                        str2 = rsest.Fields(15).Value
                    Else
                        strc = "_"
                        strd = "_"
                        str2 = "_"
                    End If


                    ' The tag holds ten underscore-joined values, with "_" standing in for the
                    ' missing ones.
                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & strb & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf

                    nodea1.Tag = stra1 + "~" + stra

                    rsest.MoveNext()

                End If

            Loop

            Call close_rsest()

            ' After the tree is built, the group's query is opened again, so rsest is left open on
            ' the group's rows.
            Call open_group(nodex1.Tag)

            TreeView1.SelectedNode = nodex1
            Me.Cursor = Cursors.Default
            Call cleartext()
            ' The section name comes from the parent node, meaning the category that contains this
            ' group.
            SectionName.Text = nodex1.Parent.Text
            TextBox1.Text = GroupName
            Text2.Text = ""

        End If

        check_subcategory(nodex1)
        If Strings.Left(nodex1.Tag, 8) = "category" Then
            If nodex1.GetNodeCount(True) > 1 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            nodex1.Nodes.Clear()
            Call open_category(nodex1.Tag)
            If rsest.BOF = True Then Call close_rsest() : GoTo finish
            rsest.MoveFirst()

            Do Until rsest.EOF

                ' In a category, a row with a group number in field 16 becomes a group node tagged
                ' field8_field9_field16_field17. Following rows with the same group number are
                ' skipped.
                If Not IsDBNull(rsest.Fields(16).Value) Then
                    strb = rsest.Fields(16).Value
                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(16).Value & "_" & rsest.Fields(17).Value

                    nodea1 = nodex1.Nodes.Add(rsest.Fields(17).Value)
                    nodea1.Tag = "group~" + stra
                    nodea1.ForeColor = Color.MediumBlue
                    noder1 = nodea1.Nodes.Add("item")
                    rsest.MoveNext()
                    Do Until rsest.EOF
                        ' A row with a null group number inside the run jumps to nextb without
                        ' advancing, so the same row is handled there as a subcategory, part or
                        ' space.
                        If IsDBNull(rsest.Fields(16).Value) Then
                            GoTo nextb
                        Else


                            If rsest.Fields(16).Value = CShort(strb) Then
                                rsest.MoveNext()
                            Else
                                strb = rsest.Fields(16).Value
                                Exit Do

                            End If
                        End If
                    Loop
                    ' Skipping to nexta stops the row the inner loop stopped on from being handled
                    ' twice. The outer loop sees it again as the start of the next group.
                    GoTo nexta
                End If

nextb:
                If Not IsDBNull(rsest.Fields(13).Value) Then
                    strb = rsest.Fields(13).Value
                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value

                    nodea1 = nodex1.Nodes.Add(rsest.Fields(14).Value)
                    nodea1.Tag = "subcategory~" + stra
                    nodea1.ForeColor = Color.DarkSlateBlue
                    noder1 = nodea1.Nodes.Add("item")
                    rsest.MoveNext()
                    Do Until rsest.EOF
                        If rsest.Fields(13).Value = CShort(strb) Then
                            rsest.MoveNext()
                        Else
                            strb = rsest.Fields(13).Value
                            Exit Do

                        End If
                    Loop
                Else

                    ' Here each of the six optional fields is checked on its own, so a null field
                    ' becomes "_" even when its neighbours hold values.
                    If IsDBNull(rsest.Fields(3).Value) Then
                        str3 = " "
                    Else
                        str3 = rsest.Fields(3).Value
                    End If


                    If Not IsDBNull(rsest.Fields(16).Value) Then
                        stre = rsest.Fields(16).Value
                    Else
                        stre = "_"
                    End If

                    If Not IsDBNull(rsest.Fields(17).Value) Then
                        strg = rsest.Fields(17).Value
                    Else
                        strg = "_"
                    End If

                    If Not IsDBNull(rsest.Fields(18).Value) Then
                        strf = rsest.Fields(18).Value
                    Else
                        strf = "_"
                    End If

                    If Not IsDBNull(rsest.Fields(13).Value) Then
                        strc = rsest.Fields(13).Value
                    Else
                        strc = "_"
                    End If

                    If Not IsDBNull(rsest.Fields(14).Value) Then
                        strd = rsest.Fields(14).Value
                    Else
                        strd = "_"
                    End If

                    If Not IsDBNull(rsest.Fields(15).Value) Then
                        str2 = rsest.Fields(15).Value
                    Else
                        str2 = "_"
                    End If

                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf

                    ' The text boxes are rewritten for every part or space row, so after the loop
                    ' they show the last such row.
                    cleartext()
                    Text1.Text = rsest.Fields(8).Value

                    If IsDBNull(rsest.Fields(9).Value) Then
                    Else
                        SectionName.Text = rsest.Fields(9).Value
                        Text2.Text = ""

                    End If

                    If IsDBNull(rsest.Fields(3).Value) Then
                        nodea1 = nodex1.Nodes.Add(str3)
                        nodea1.Tag = "space~" + stra
                    Else

                        nodea1 = nodex1.Nodes.Add(str3)
                        nodea1.Tag = "part~" + stra
                    End If

                    rsest.MoveNext()
                End If
nexta:
            Loop

            Call close_rsest()
            Me.Cursor = Cursors.Default
        End If

finish:
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Select Case Err.Number
            ' Error 91 comes from prevnode1 being Nothing on the first category expansion, because
            ' IsDBNull(Nothing) is False. Resuming at setnode records the current node as the open
            ' category.
            Case 91
                Resume setnode
            Case 35601
                Resume Next
            Case Else
                MsgBox(Err.Description & "  ")
        End Select

        ' The final Resume Next is never reached, because Resume finish always leaves first.
        Resume finish
        Resume Next


    End Sub
    ''' <summary>
    ''' Finds the node's subsection number and its parent's section and group numbers by calling the
    ''' disect routines on the two tags and then reading subsectionNumber, Section_Number and
    ''' GroupNumber. Opens rsest on the matching items.
    ''' </summary>
    Public Sub open_group_subcategory(ByVal node_x As TreeNode)
        Call disect_subcat_tag(node_x.Tag)
        Call disect_group_tag(node_x.Parent.Tag)

        intx = subsectionNumber
        inta = Section_Number

        ' In ADO, state 0 means closed and 1 means open. The connection is opened only when it is
        ' closed, and rsest is closed first so that it can be reopened with the new command.
        If dbestconn.State = 0 Then dbestconn.Open(dftprovstring + "Data Source=" + datapath)
        If rsest.State = 1 Then rsest.Close()
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = dbestconn
        ' The section and subsection numbers are written into the SQL text, while the group number
        ' is bound to the single ? placeholder as a double.
        cmd.CommandText = "select * from [items] where [SectionNumber] = " & inta & " and [GroupNumber] = ? and [subSectionNumber] = " & intx & " Order By   Tag,grouptag, subtag "
        cmd.Parameters.Append(cmd.CreateParameter("GroupNumber", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, CDbl(GroupNumber)))
        ' The rows stay in the shared rsest, opened with a dynamic cursor and optimistic locking,
        ' for the caller to read.
        rsest.Open(cmd, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
    End Sub
End Class
