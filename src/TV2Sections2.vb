' Fills TreeView1 lazily: expanding a category or group node reads its rows through the shared
' recordset rsest and turns them into child nodes. Each child's Tag holds a kind prefix, a tilde
' and an underscore-joined key built from the row's fields. Category rows become group,
' subcategory, part or space nodes, and group rows become subcategory, part or space nodes.
' Expandable children get a placeholder "item" child so they can be filled on their own expand.
' The expand handler keeps its state in shared fields such as nodex1, prevnode1 and the str
' variables, and datasource_update separately extends an older 16-column items table with three
' group columns.
Option Strict Off
Option Explicit On
Partial Friend Class TV2Sections
	Inherits System.Windows.Forms.Form

	'==============================================================================================
	Private Sub TreeView1_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeCollapse
		' Nodes whose Tag starts with "mdb" refuse to collapse, so they stay open.
		If Strings.Left(CStr(e.Node.Tag), 3) = "mdb" Then
			e.Cancel = True
		End If
	End Sub
	'==============================================================================================
	Private Sub TreeView1_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
		Dim myNode As System.Windows.Forms.TreeNode
		'*****************************************************************************************
		On Error GoTo Null_1
		myNode = e.Node
		If Strings.Left(CStr(myNode.Tag), 3) = "mdb" Then
		End If
		'=========================================================================================
		Me.Cursor = Cursors.WaitCursor
		' The expanded node is stored in several shared fields, and nodex1 is the one the fill
		' code below works on.
		sourcenode1 = e.Node
		cleartext()
		nodeselected1 = e.Node
		nodex1 = e.Node
		' Only category nodes take part in the one-open-category rule; any other node goes
		' straight to the fill code and leaves prevnode1 unchanged.
		If Strings.Left(CStr(e.Node.Tag), 8) = "category" Then
			On Error GoTo Null_1
			' IsDbNull is False for Nothing, so on the first category expand prevnode1 is still
			' Nothing and the Collapse call raises error 91; the handler then resumes at setnode,
			' which records this node as prevnode1.
			If IsDbNull(prevnode1) Then
				prevnode1 = e.Node
			End If
			' This reads as (prevnode1 Is e.Node) = False, so expanding a different category
			' collapses the one expanded before it.
			If prevnode1 Is e.Node = False Then
				prevnode1.Collapse()
			End If
		Else
			GoTo fillnode
		End If
setnode:
        nodex1 = e.Node
        prevnode1 = e.Node
fillnode:
        '*****************************************************************************************
        '*****************************************************************************************
        If Strings.Left(CStr(nodex1.Tag), 5) = "group" Then
            ' An unfilled node has only its placeholder child, a count of 1, so a higher count
            ' means it was filled already and is left alone. A group holding a single part node
            ' also counts 1 and is rebuilt on every expand.
            If nodex1.GetNodeCount(True) > 1 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                ' The placeholder is removed before the real children are added.
                nodex1.Nodes.Clear()
                open_group(CStr(nodex1.Tag))
                ' BOF right after opening means there are no rows, so the node stays empty and
                ' only the cursor is reset.
                If rsest.BOF Then GoTo Continue_3
                rsest.MoveFirst()
                Do While rsest.EOF = False
                    ' A non-null field 13 marks a subcategory, and the inner loop skips the
                    ' following rows with the same value. Each run of equal values therefore
                    ' yields one node: values 4, 4, 4, 7 give two nodes, but 4, 7, 4 give three.
                    If Not IsDbNull(rsest.Fields(13).Value) Then
                        strb = rsest.Fields(13).Value
                        stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                        nodea1 = nodex1.Nodes.Add(rsest.Fields(14).Value)
                        nodea1.Tag = "subcategory" & "~" & stra
                        nodea1.ForeColor = System.Drawing.Color.DarkSlateBlue
                        ' The "item" child makes the subcategory show as expandable and is
                        ' replaced when that node is filled.
                        noder1 = nodea1.Nodes.Add("item")
                        rsest.MoveNext()
                        Do While rsest.EOF = False
                            If rsest.Fields(13).Value = CShort(strb) Then
                                rsest.MoveNext()
                            Else
                                strb = rsest.Fields(13).Value
                                Exit Do
                            End If
                        Loop
                    Else
                        ' A row without a subcategory becomes a leaf node: "part" when field 3 has
                        ' text, otherwise a "space" node labelled with a single blank.
                        If Not IsDbNull(rsest.Fields(3).Value) Then
                            strb = rsest.Fields(3).Value
                            stra1 = "part"
                        Else
                            strb = " "
                            stra1 = "space"
                        End If
                        nodea1 = nodex1.Nodes.Add(CStr(strb))

                        ' Only field 16 is tested; when it is set, fields 17 and 18 are read along
                        ' with it.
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
                        ' Missing values are written as "_" and then joined with "_". For example,
                        ' fields 8, 0, 3 and 9 of A, 12, Door and B, with nothing in fields 13 to
                        ' 18, give A_12_Door_B followed by twelve underscores.
                        stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & CStr(strb) & "_" & rsest.Fields(9).Value & "_" & CStr(strc) & "_" & CStr(strd) & "_" & CStr(str2) & "_" & CStr(stre) & "_" & CStr(strg) & "_" & CStr(strf)
                        nodea1.Tag = CStr(stra1) & "~" & stra
                        rsest.MoveNext()
                    End If
                Loop
                ' The rows just read are released, and the group recordset is then opened again
                ' and left in rsest when the handler ends.
                close_rsest()
                open_group(CStr(nodex1.Tag))
                TreeView1.SelectedNode = nodex1
                Me.Cursor = Cursors.Default
                cleartext()
                ' The group's parent node text goes into SectionName, and TextBox1 shows the
                ' shared GroupName value, which is not set here.
                Me.SectionName.Text = nodex1.Parent.Text
                TextBox1.Text = GroupName
                Text2.Text = ""
            End If
        End If
        '========================================================================================
        check_subcategory(nodex1)
        '========================================================================================
        If Strings.Left(CStr(nodex1.Tag), 8) = "category" Then
            ' The same placeholder-count rule as for groups decides whether the category is
            ' filled.
            If nodex1.GetNodeCount(True) > 1 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                nodex1.Nodes.Clear()
                open_category(CStr(nodex1.Tag))
                ' Rows are taken in recordset order, and groups and subcategories are merged only
                ' over consecutive equal values.
                rsest.MoveFirst()
                Do While rsest.EOF = False
                    ' A non-null field 16 starts a group node labelled with field 17; later rows
                    ' with the same field 16 value are folded into it.
                    If Not IsDbNull(rsest.Fields(16).Value) Then
                        strb = rsest.Fields(16).Value
                        stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(16).Value & "_" & rsest.Fields(17).Value
                        nodea1 = nodex1.Nodes.Add(rsest.Fields(17).Value)
                        nodea1.Tag = "group" & "~" & stra
                        nodea1.ForeColor = System.Drawing.Color.MediumBlue
                        noder1 = nodea1.Nodes.Add("item")
                        rsest.MoveNext()
                        Do While rsest.EOF = False
                            If Not IsDbNull(rsest.Fields(16).Value) Then
                                If rsest.Fields(16).Value = CShort(strb) Then
                                    rsest.MoveNext()
                                Else
                                    strb = rsest.Fields(16).Value
                                    Exit Do
                                End If
                            Else
                                ' A row with a null field 16 met while skipping a group's rows
                                ' jumps to Continue1. There the same row is handled as a
                                ' subcategory, part or space without moving the cursor.
                                GoTo Continue1
                            End If
                        Loop
                    Else
' This point is reached both for rows without a group and by the jump from the group loop above.
Continue1:                  If Not IsDbNull(rsest.Fields(13).Value) Then
                            strb = rsest.Fields(13).Value
                            stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                            nodea1 = nodex1.Nodes.Add(rsest.Fields(14).Value)
                            nodea1.Tag = "subcategory" & "~" & stra
                            nodea1.ForeColor = System.Drawing.Color.DarkSlateBlue
                            noder1 = nodea1.Nodes.Add("item")
                            rsest.MoveNext()
                            Do While rsest.EOF = False
                                If rsest.Fields(13).Value = CShort(strb) Then
                                    rsest.MoveNext()
                                Else
                                    strb = rsest.Fields(13).Value
                                    Exit Do
                                End If
                            Loop
                        Else
                            ' Unlike the group branch, this branch tests each of fields 16, 17 and
                            ' 18 on its own, so any one of them can be missing.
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
                            stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & CStr(str3) & "_" & rsest.Fields(9).Value & "_" & CStr(strc) & "_" & CStr(strd) & "_" & CStr(str2) & "_" & CStr(stre) & "_" & CStr(strg) & "_" & CStr(strf)
                            ' The text boxes are cleared and refilled for every part or space row,
                            ' so after the loop they show fields 8 and 9 of the last such row
                            ' read.
                            cleartext()
                            Text1.Text = CStr(rsest.Fields(8).Value)
                            If IsDbNull(rsest.Fields(9).Value) Then
                            Else
                                SectionName.Text = CStr(rsest.Fields(9).Value)
                                Text2.Text = ""
                            End If
                            If IsDbNull(rsest.Fields(3).Value) Then
                                nodea1 = nodex1.Nodes.Add(CStr(str3))
                                nodea1.Tag = "space" & "~" & stra
                            Else
                                nodea1 = nodex1.Nodes.Add(CStr(str3))
                                nodea1.Tag = "part" & "~" & stra
                            End If
                            rsest.MoveNext()
                        End If
                    End If
                Loop
                ' The category rows are released here, unlike the group branch, which reopens its
                ' recordset.
                close_rsest()
                Me.Cursor = Cursors.Default

            End If
        End If
        '========================================================================================
Continue_3:
        Me.Cursor = Cursors.Default
        Exit Sub

Null_1:
        ' Error 91 resumes at setnode, and error 35601 resumes at the next statement. Any other
        ' error shows its description and ends at Continue_3, which restores the cursor.
        Select Case Err.Number
            Case 91
                Resume setnode
            Case 35601
                Resume Next
        End Select
        MsgBox(Err.Description & "  ")
        Resume Continue_3
        Resume Next
    End Sub
	'==========================================================================================
	Private Sub datasource_update()
		'*****************************************************************************************
		On Error GoTo update26_Error
		'****************************************************************************************
		If dbestconn.State = 1 Then
			' The connection is closed and reopened so that it uses the current dftprovstring and
			' datapath.
			dbestconn.Close()
		End If
		If dbestconn.State = 0 Then
			dbestconn.Open(dftprovstring & "Data Source=" & datapath)
		End If
		'***************************************************************************************
		If rsest.State = 1 Then
			rsest.Close()
		End If
		rsest.Open("select * from items", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		inta = rsest.Fields.Count
		' A field count of 19 is taken as the current layout and 16 as the older layout to extend.
		' Any other count is only reported, and the table is left unchanged.
		If inta = 19 Then
			GoTo update26_OK
		End If
		If inta <> 16 Then
			MsgBox("Unreconized Data Format")
			GoTo update26_OK
		End If
		'=======================================================================================
		If rsest.State = 1 Then
			rsest.Close()
		End If
		' Each ALTER statement is run through rsest.Open on the connection. The three added
		' columns raise the count from 16 to 19, which the next call accepts as current.
		rsest.Open("Alter Table items Add Column GroupNumber Integer ", dbestconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
		'=======================================================================================
		If rsest.State = 1 Then
			rsest.Close()
		End If
		rsest.Open("Alter Table items Add Column GroupName Text(35) ", dbestconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
		'=======================================================================================
		If rsest.State = 1 Then
			rsest.Close()
		End If
		rsest.Open("Alter Table items Add Column GroupTag Integer ", dbestconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
		GoTo update26_OK
' The error is reported and execution falls through into the cleanup below, so the recordset and
' connection are closed on both paths.
update26_Error: 
		MsgBox(Err.Description)
		'========================================================================================
update26_OK: 
		'========================================================================================
		If rsest.State = 1 Then
			rsest.Close()
		End If
		' The connection is closed on exit, so after any call that reaches this point it is left
		' closed.
		If dbestconn.State = 1 Then
			dbestconn.Close()
		End If
	End Sub
	
End Class
