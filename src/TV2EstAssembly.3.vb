Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class TV2EstAssembly
	Inherits System.Windows.Forms.Form
	
	Private Sub TreeView1_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeCollapse
		'UPGRADE_WARNING: TreeViewCancelEventArgs property e.Node study has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A46AFF9B-EA9A-4DCB-B599-726D3034F072"'
        If Microsoft.VisualBasic.Left(e.Node.Tag, 3) = "mdb" Then
            ' Roots tagged "mdb" always stay expanded.
            e.Cancel = True
        End If
	End Sub
	
	
	Private Sub TreeView1_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand

        On Error GoTo NBSS
        'UPGRADE_WARNING: TreeViewCancelEventArgs property e.Node study has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A46AFF9B-EA9A-4DCB-B599-726D3034F072"'
        Dim n As System.Windows.Forms.TreeNode
        n = e.Node
        ' Database roots are not loaded here, and the cursor is left untouched.
        If VB.Left(n.Tag, 3) = "mdb" Then
            Exit Sub
        End If

        ' Each exit path below, including the error handler's, restores the default cursor.
        Me.Cursor = Cursors.WaitCursor

        'UPGRADE_WARNING: TreeViewCancelEventArgs property e.Node study has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A46AFF9B-EA9A-4DCB-B599-726D3034F072"'
        sourcenode1 = e.Node

        cleartext()

        'UPGRADE_WARNING: TreeViewCancelEventArgs property e.Node study has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A46AFF9B-EA9A-4DCB-B599-726D3034F072"'
        nodeselected1 = e.Node
        nodex1 = nodeselected1

        'UPGRADE_WARNING: TreeViewCancelEventArgs property e.Node study has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A46AFF9B-EA9A-4DCB-B599-726D3034F072"'
        If VB.Left(e.Node.Tag, 8) = "category" Then
            On Error GoTo NBSS
            If IsDbNull(prevnode1) Then
                prevnode1 = e.Node
            End If
            ' If prevnode1 is Nothing, Collapse raises error 91 and the handler jumps to
            ' FIRSTEXPAND, which records this node. Later expands collapse the previously opened
            ' category, so only one category stays open.
            If Not prevnode1 Is e.Node Then
                prevnode1.Collapse()
            End If
        Else
            ' Only category expands update prevnode1. Groups and subcategories go straight to
            ' GOON.
            GoTo GOON
        End If


FIRSTEXPAND:
        nodex1 = e.Node
        prevnode1 = e.Node

GOON:
        'UPGRADE_WARNING: Couldn't resolve default property of object nodex1.Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If VB.Left(nodex1.Tag, 5) = "group" Then
            ' An unloaded branch holds only the "item" placeholder, so its count is 1. A loaded
            ' one with, for example, two parts counts 2 and is not read again. A group whose only
            ' child is a single part also counts 1, so it is cleared and reloaded on each expand.
            If nodex1.GetNodeCount(True) > 1 Then
                Me.Cursor = Cursors.Default

                Exit Sub
            Else
                nodex1.Nodes.Clear()
            End If

            open_group(nodex1.Tag)

            ' An empty recordset jumps to ENDEXPAND after the placeholder has already been
            ' cleared, so the group shows no children.
            If Not rsest.BOF Then
                rsest.MoveFirst()
                Do Until rsest.EOF

                    If Not IsDbNull(rsest.Fields(13).Value) Then
                        strb = rsest.Fields(13).Value
                        ' For example, fields 8=A, 9=B, 13=3 and 14=Trim give
                        ' "subcategory~A_B_3_Trim". The node label is field 14.
                        stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                        'UPGRADE_WARNING: Method nodex1.Nodes may have different parameters. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="8E1A8166-9DD8-4A3E-9EC8-DD26B1C5CA05"'
                        'UPGRADE_WARNING: Couldn't resolve default property of object nodea1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        nodea1 = nodex1.Nodes.Add(rsest.Fields(14).Value)
                        'UPGRADE_WARNING: Couldn't resolve default property of object nodea1.Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        nodea1.Tag = "subcategory~" & stra
                        'UPGRADE_WARNING: Couldn't resolve default property of object nodea1.ForeColor. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        nodea1.ForeColor = System.Drawing.Color.DarkSlateBlue
                        'UPGRADE_WARNING: Couldn't resolve default property of object nodea1.Nodes. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        noder1 = nodea1.Nodes.Add("item")
                        ' The "item" child added above is a placeholder that gives the new node an
                        ' expand button. It is cleared on that node's first expand.
                        rsest.MoveNext()
                        Do Until rsest.EOF

                            ' Skipping rows with the same field 13 value relies on all rows of one
                            ' subcategory being adjacent. A later run of the same value adds a
                            ' second node. CShort needs strb to be numeric within -32768..32767,
                            ' otherwise the error goes to NBSS.
                            If rsest.Fields(13).Value = CShort(strb) Then
                                rsest.MoveNext()
                            Else
                                strb = rsest.Fields(13).Value
                                Exit Do
                            End If
                        Loop
                    Else
                        If Not IsDbNull(rsest.Fields(3).Value) Then
                            strb = rsest.Fields(3).Value
                            stra1 = "part"
                        Else
                            strb = " "
                            ' Rows with no field 3 get a "space" node with a blank label.
                            stra1 = "space"
                        End If
                        
                        'UPGRADE_WARNING: Method nodex1.Nodes may have different parameters. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="8E1A8166-9DD8-4A3E-9EC8-DD26B1C5CA05"'
                        'UPGRADE_WARNING: Couldn't resolve default property of object nodea1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        nodea1 = nodex1.Nodes.Add(strb)

                        If Not IsDbNull(rsest.Fields(16).Value) Then
                            stre = rsest.Fields(16).Value
                            strg = rsest.Fields(17).Value
                            strf = rsest.Fields(18).Value
                        Else
                            stre = "_"
                            strg = "_"
                            strf = "_"
                        End If
                        If Not IsDbNull(rsest.Fields(13).Value) Then
                            strc = rsest.Fields(13).Value
                            strd = rsest.Fields(14).Value
                            str2 = rsest.Fields(15).Value
                        Else
                            strc = "_"
                            strd = "_"
                            str2 = "_"
                        End If
                        ' The tag after "part~" or "space~" holds fields 8, 0, the label, then 9,
                        ' 13, 14, 15, 16, 17 and 18, joined by "_". Fields 16-18 become "_"
                        ' together when field 16 is null, and fields 13-15 do the same when field
                        ' 13 is null. For example: "part~A_7_Bolt_B_3_Trim_1_2_Frame_5".
                        stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & strb & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
                        'UPGRADE_WARNING: Couldn't resolve default property of object nodea1.Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        nodea1.Tag = stra1 & "~" & stra
                        rsest.MoveNext()
                    End If

                Loop
            Else
                GoTo ENDEXPAND
            End If
            ' The group query is opened again after the loop reaches EOF, so rsest is left open on
            ' this group when the expand ends.
            close_rsest()
            open_group(nodex1.Tag)

            TreeView1.SelectedNode = nodex1
            Me.Cursor = Cursors.Default
            cleartext()

            ' Group nodes are only added under category nodes, so Parent is the category.
            SectionName.Text = nodex1.Parent.Text
            TextBox1.Text = GroupName
            Text2.Text = ""
        End If

        check_subcategory(nodex1)

        'UPGRADE_WARNING: Couldn't resolve default property of object nodex1.Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If VB.Left(nodex1.Tag, 8) = "category" Then


            If nodex1.GetNodeCount(True) > 1 Then
                Me.Cursor = Cursors.Default

                Exit Sub
            Else
                'UPGRADE_WARNING: Couldn't resolve default property of object nodex1.Nodes. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                nodex1.Nodes.Clear()
            End If

            open_category(nodex1.Tag)
            If rsest.BOF Then
                close_rsest()
                GoTo ENDEXPAND
            End If


            rsest.MoveFirst()
            Do Until rsest.EOF
                ' Rows with field 16 become group nodes. Rows with only field 13 become
                ' subcategory nodes. The rest become part or space nodes placed directly under the
                ' category.
                If Not IsDbNull(rsest.Fields(16).Value) Then
                    strb = rsest.Fields(16).Value
                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(16).Value & "_" & rsest.Fields(17).Value
                    'UPGRADE_WARNING: Method nodex1.Nodes may have different parameters. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="8E1A8166-9DD8-4A3E-9EC8-DD26B1C5CA05"'
                    'UPGRADE_WARNING: Couldn't resolve default property of object nodea1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    nodea1 = nodex1.Nodes.Add(rsest.Fields(17).Value)
                    'UPGRADE_WARNING: Couldn't resolve default property of object nodea1.Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    nodea1.Tag = "group~" & stra
                    'UPGRADE_WARNING: Couldn't resolve default property of object nodea1.ForeColor. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    nodea1.ForeColor = System.Drawing.Color.MediumBlue
                    'UPGRADE_WARNING: Couldn't resolve default property of object nodea1.Nodes. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    noder1 = nodea1.Nodes.Add("item")
                    rsest.MoveNext()
                    Do Until rsest.EOF
                        If Not IsDbNull(rsest.Fields(16).Value) Then
                            If rsest.Fields(16).Value = CShort(strb) Then
                                rsest.MoveNext()
                            Else
                                strb = rsest.Fields(16).Value
                                Exit Do
                            End If

                        Else
                            ' A row with a null field 16 ends the skip. The outer loop then
                            ' handles that row as a subcategory or part without advancing first.
                            Exit Do
                        End If

                    Loop


                Else


                    If Not IsDbNull(rsest.Fields(13).Value) Then
                        strb = rsest.Fields(13).Value
                        stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                        'UPGRADE_WARNING: Method nodex1.Nodes may have different parameters. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="8E1A8166-9DD8-4A3E-9EC8-DD26B1C5CA05"'
                        'UPGRADE_WARNING: Couldn't resolve default property of object nodea1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        nodea1 = nodex1.Nodes.Add(rsest.Fields(14).Value)
                        'UPGRADE_WARNING: Couldn't resolve default property of object nodea1.Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        nodea1.Tag = "subcategory~" & stra
                        'UPGRADE_WARNING: Couldn't resolve default property of object nodea1.ForeColor. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        nodea1.ForeColor = System.Drawing.Color.DarkSlateBlue
                        'UPGRADE_WARNING: Couldn't resolve default property of object nodea1.Nodes. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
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
                        If IsDbNull(rsest.Fields(3).Value) Then
                            str3 = " "
                        Else
                            str3 = rsest.Fields(3).Value
                        End If
                        If Not IsDbNull(rsest.Fields(16).Value) Then
                            stre = rsest.Fields(16).Value
                        Else
                            stre = "_"
                        End If
                        If Not IsDbNull(rsest.Fields(17).Value) Then
                            strg = rsest.Fields(17).Value
                        Else
                            strg = "_"
                        End If
                        If Not IsDbNull(rsest.Fields(18).Value) Then
                            strf = rsest.Fields(18).Value
                        Else
                            strf = "_"
                        End If
                        If Not IsDbNull(rsest.Fields(13).Value) Then
                            strc = rsest.Fields(13).Value
                        Else
                            strc = "_"
                        End If
                        If Not IsDbNull(rsest.Fields(14).Value) Then
                            strd = rsest.Fields(14).Value
                        Else
                            strd = "_"
                        End If
                        If Not IsDbNull(rsest.Fields(15).Value) Then
                            str2 = rsest.Fields(15).Value
                        Else
                            str2 = "_"
                        End If

                        ' This uses the same ten-field layout as group parts, but here each null
                        ' field becomes "_" on its own.
                        stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
                        ' The text boxes are overwritten for every part row, so after the loop
                        ' they hold the last part's fields 8 and 9. A null field 9 leaves
                        ' SectionName unchanged by that row.
                        cleartext()
                        Text1.Text = rsest.Fields(8).Value
                        If IsDbNull(rsest.Fields(9).Value) Then
                        Else
                            SectionName.Text = rsest.Fields(9).Value
                            Text2.Text = ""
                        End If


                        If IsDbNull(rsest.Fields(3).Value) Then
                            'UPGRADE_WARNING: Couldn't resolve default property of object nodex1.Nodes. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            'UPGRADE_WARNING: Couldn't resolve default property of object nodea1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            nodea1 = nodex1.Nodes.Add(str3)
                            'UPGRADE_WARNING: Couldn't resolve default property of object nodea1.Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            nodea1.Tag = "space~" & stra
                        Else
                            'UPGRADE_WARNING: Couldn't resolve default property of object nodex1.Nodes. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            'UPGRADE_WARNING: Couldn't resolve default property of object nodea1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            nodea1 = nodex1.Nodes.Add(str3)
                            'UPGRADE_WARNING: Couldn't resolve default property of object nodea1.Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            nodea1.Tag = "part~" & stra
                        End If
                        rsest.MoveNext()
                    End If

                End If
            Loop
            close_rsest()

            Me.Cursor = Cursors.Default


        End If


ENDEXPAND:
        Me.Cursor = Cursors.Default
        Exit Sub


NBSS:
        Select Case Err.Number
            ' This is reached when prevnode1 holds no node yet. Resume FIRSTEXPAND carries on with
            ' the expand instead of ending it.
            Case 91 'object variable not set, first time expand

                Resume FIRSTEXPAND


            ' Error 35601 skips only the failing statement, and the expand goes on.
            Case 35601


                Resume Next

            ' Any other error shows its description and ends at ENDEXPAND, so the cursor is
            ' restored.
            Case Else
                MsgBox(Err.Description & "  ")
                Resume ENDEXPAND
                Resume Next

        End Select
    End Sub
	
	
	''' <summary>
	''' Labels are never editable, because every edit is cancelled.
	''' </summary>
	Private Sub TreeView1_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.BeforeLabelEdit
		'UPGRADE_WARNING: NodeLabelEditEventArgs property e.CancelEdit has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A46AFF9B-EA9A-4DCB-B599-726D3034F072"'
		e.CancelEdit = True
	End Sub
End Class
