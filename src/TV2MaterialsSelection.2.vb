' Fills the materials tree lazily as the user expands it, reading rows from the rsest recordset
' that open_category and open_group load for a node's Tag. Each Tag begins with a kind (category,
' group, subcategory, part, space, mdb), and the expand handler uses that kind to pick the query
' and the layout of the children. New group and subcategory nodes get a dummy "item" child so they
' show an expand button. Expanding such a node replaces the dummy with the real children.
' Form-level variables such as nodex1 and prevnode1 carry the current node and the last expanded
' category between events, and an On Error handler sends some errors back into the normal flow.
Option Strict Off
Option Explicit On

Partial Friend Class TV2MaterialsSelection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A node whose Tag starts with "mdb" cancels every collapse, so it stays open once expanded.
    ''' </summary>
    Private Sub TreeView1_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeCollapse

        Dim nodeh As System.Windows.Forms.TreeNode

        nodeh = e.Node
        If Strings.Left(CStr(nodeh.Tag), 3) = "mdb" Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the children of a group or category node from its recordset the first time it is
    ''' expanded; for a category it also collapses the category that was expanded before it.
    ''' </summary>
    Private Sub TreeView1_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand

        On Error GoTo VBErrorHandler

        Dim nodew As System.Windows.Forms.TreeNode

        nodew = e.Node
        If Strings.Left(CStr(nodew.Tag), 3) = "mdb" Then
        End If

        Me.Cursor = Cursors.WaitCursor

        sourcenode1 = e.Node
        cleartext()

        nodeselected1 = e.Node
        nodex1 = e.Node
        ' Only a category expansion collapses the previous category and updates prevnode1; any
        ' other tag jumps to stayhere and leaves prevnode1 unchanged.
        If Strings.Left(e.Node.Tag, 8) = "category" Then

            On Error GoTo VBErrorHandler

            If prevnode1 Is Nothing Then
                prevnode1 = e.Node
            End If
            ' On the first category expansion prevnode1 is Nothing, so this node is recorded as
            ' prevnode1 and nothing is collapsed.
            If Not prevnode1 Is e.Node Then
                prevnode1.Collapse()
            End If
        Else
            GoTo stayhere
        End If
' Reached by falling through after the category check, or from the handler on error 91; both paths
' point nodex1 and prevnode1 at the node being expanded.
VB6Cleanup:
        nodex1 = e.Node
        prevnode1 = e.Node
stayhere:
        If Strings.Left((nodex1.Tag), 5) = "group" Then
            ' An unexpanded group holds only its dummy "item" child, so a recursive count above
            ' one means it was already filled and is left as is.
            If nodex1.GetNodeCount(True) > 1 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            nodex1.Nodes.Clear()
            ' Rows are read in recordset order, and only adjacent rows with the same field 13
            ' value are merged into one subcategory node.
            open_group(nodex1.Tag)
            If Not rsest.BOF Then
                rsest.MoveFirst()
                Do While Not rsest.EOF
                    ' A row with field 13 set starts a subcategory node titled by field 14 and
                    ' tagged "subcategory~" plus fields 8, 9, 13 and 14 joined by underscores.
                    If Not IsDBNull(rsest.Fields(13).Value) Then
                        strb = rsest.Fields(13).Value
                        stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                        nodea1 = nodex1.Nodes.Add(rsest.Fields(14).Value)
                        nodea1.Tag = "subcategory~" & stra
                        nodea1.ForeColor = System.Drawing.Color.DarkSlateBlue
                        noder1 = nodea1.Nodes.Add("item")
                        rsest.MoveNext()
                        ' Skips the following rows that have the same field 13 value; for example,
                        ' values 4, 4, 6 give one node for 4, and the loop stops on the 6 row,
                        ' which the outer loop then handles.
                        Do While Not rsest.EOF
                            If rsest.Fields(13).Value = CShort(strb) Then
                                rsest.MoveNext()
                            Else
                                strb = rsest.Fields(13).Value
                                Exit Do
                            End If
                        Loop
                    Else
                        ' A row without a subcategory becomes a leaf: a "part" titled by field 3,
                        ' or a "space" with a blank title when field 3 is null.
                        If Not IsDBNull(rsest.Fields(3).Value) Then
                            strb = rsest.Fields(3).Value
                            stra1 = "part"
                        Else
                            strb = " "
                            stra1 = "space"
                        End If
                        nodea1 = nodex1.Nodes.Add(strb)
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
                        ' The leaf Tag packs ten values joined by "_", with "_" standing in for
                        ' each null field, so the tag keeps the same number of parts.
                        stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & strb & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
                        nodea1.Tag = stra1 & "~" & stra
                        rsest.MoveNext()
                    End If
                Loop
            Else
                GoTo ExitHere
            End If
            ' After the tree is built, the recordset is closed and the group query is run again,
            ' so rsest is open on the group's rows when check_subcategory runs.
            close_rsest()
            open_group(nodex1.Tag)
            TreeView1.SelectedNode = nodex1
            Me.Cursor = Cursors.Default
            cleartext()
            ' The section box shows the parent node's text, and TextBox1 takes the form-level
            ' GroupName.
            SectionName.Text = nodex1.Parent.Text
            TextBox1.Text = GroupName
            Text2.Text = ""
        End If

        ' Runs for every tag that reaches this point, not only for groups and categories.
        check_subcategory(nodex1)

        If Strings.Left((nodex1.Tag), 8) = "category" Then
            ' Uses the same already-filled test as for groups: more than the single dummy child
            ' means the category was built before.
            If nodex1.GetNodeCount(True) > 1 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            nodex1.Nodes.Clear()
            open_category(nodex1.Tag)
            rsest.MoveFirst()
            Do While Not rsest.EOF
                ' Rows with field 16 set are grouped, giving one group node per run of equal field
                ' 16 values, titled by field 17 and given a dummy child.
                If Not IsDBNull(rsest.Fields(16).Value) Then
                    strb = rsest.Fields(16).Value
                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(16).Value & "_" & rsest.Fields(17).Value
                    nodea1 = nodex1.Nodes.Add(rsest.Fields(17).Value)
                    nodea1.Tag = "group~" & stra
                    nodea1.ForeColor = System.Drawing.Color.MediumBlue
                    noder1 = nodea1.Nodes.Add("item")
                    rsest.MoveNext()
                    Do While Not rsest.EOF
                        If Not IsDBNull(rsest.Fields(16).Value) Then
                            If rsest.Fields(16).Value = CShort(strb) Then
                                rsest.MoveNext()
                            Else
                                strb = rsest.Fields(16).Value
                                Exit Do
                            End If
                        Else
                            ' A row with a null field 16 ends the run and is handled at keepgoing
                            ' as a subcategory, part or space placed directly under the category.
                            GoTo keepgoing
                        End If
                    Loop
                    ' When a run ends on a different field 16 value, the loop restarts on that row
                    ' so it opens the next group; for example, 5, 5, 7 yields groups for 5 and 7.
                    Continue Do
                End If
keepgoing:
                ' Rows with field 13 set become subcategory nodes, merged over adjacent equal
                ' values in the same way as in the group branch.
                If Not IsDBNull(rsest.Fields(13).Value) Then
                    strb = rsest.Fields(13).Value
                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                    nodea1 = nodex1.Nodes.Add(rsest.Fields(14).Value)
                    nodea1.Tag = "subcategory~" & stra
                    nodea1.ForeColor = System.Drawing.Color.DarkSlateBlue
                    noder1 = nodea1.Nodes.Add("item")
                    rsest.MoveNext()
                    Do While Not rsest.EOF
                        If rsest.Fields(13).Value = CShort(strb) Then
                            rsest.MoveNext()
                        Else
                            strb = rsest.Fields(13).Value
                            Exit Do
                        End If
                    Loop
                Else
                    ' Each null field is replaced on its own here, so the ten-part tag keeps its
                    ' shape even when only some of fields 13 to 18 are present.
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
                    ' The detail boxes are refilled from each part or space row, so after the loop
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
                        nodea1.Tag = "space~" & stra
                    Else
                        nodea1 = nodex1.Nodes.Add(str3)
                        nodea1.Tag = "part~" & stra
                    End If
                    rsest.MoveNext()
                End If
            Loop
            close_rsest()
            Me.Cursor = Cursors.Default
        End If
ExitHere:
        Me.Cursor = Cursors.Default
        Exit Sub
VBErrorHandler:
        ' Error 91 resets nodex1 and prevnode1 to this node and continues from VB6Cleanup; error
        ' 35601 skips the statement that failed.
        Select Case Err.Number
            Case 91
                GoTo VB6Cleanup
            Case 35601
                Resume Next
        End Select
        ' Any other error is shown in a message box, and the handler leaves through ExitHere,
        ' which restores the default cursor.
        MsgBox(Err.Description + "  ")
        Resume ExitHere
        Resume Next

    End Sub

End Class
