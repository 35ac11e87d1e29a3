' Fills the tree view lazily: just before a node expands, the BeforeExpand handler reads rows from
' the shared recordset rsest and adds child nodes. A child's kind is the Tag text before "~"
' (category, group, subcategory, part or space), and its data follows as underscore-joined field
' values. Category nodes get group, subcategory and leaf children, while group nodes get
' subcategory and leaf children. Each new branch node gets one "item" placeholder child so it
' shows an expand glyph. open_group_subcategory reopens rsest on one subcategory's items, using
' keys read from that node's tag and its parent group's tag.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Friend Class TV2MatSelect2
	Inherits System.Windows.Forms.Form

#Region "treeview items"
	'this module contains code to add rows to the treeview control

	Private Sub TreeView1_BeforeExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
		On Error GoTo errorhandler
		Dim nodex As System.Windows.Forms.TreeNode
		nodex = e.Node
		If Microsoft.VisualBasic.Left(CStr(nodex.Tag), 3) = "mdb" Then
		End If

		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		sourcenode1 = e.Node
		cleartext()
		nodeselected1 = e.Node
		nodex1 = e.Node
		If Microsoft.VisualBasic.Left(CStr(e.Node.Tag), 8) = "category" Then
			On Error GoTo errorhandler
			' prevnode1 holds the last expanded category. While it is still Nothing, IsDBNull
			' returns False and the Collapse below raises error 91, which the handler resumes at
			' category_retry, so the node is simply recorded.
			If IsDBNull(prevnode1) Then
				prevnode1 = e.Node
			End If
			' Expanding a different category collapses the previous one, so only one category
			' stays open.
			If Not prevnode1 Is e.Node Then
				prevnode1.Collapse()
			End If
		Else
			GoTo nocategory
		End If
category_retry:
		nodex1 = e.Node
		prevnode1 = e.Node
nocategory:

		If Microsoft.VisualBasic.Left(CStr(nodex1.Tag), 5) = "group" Then
			' GetNodeCount(True) counts all descendants. A freshly built node has only the "item"
			' placeholder, so a count above one means its children are already loaded and are
			' kept.
			If nodex1.GetNodeCount(True) > 1 Then
				Me.Cursor = System.Windows.Forms.Cursors.Default
				Exit Sub
			Else
				nodex1.Nodes.Clear()
			End If

			' The loop below relies on the rows from open_group having equal field 13 values next
			' to each other.
			open_group(CStr(nodex1.Tag))

			If rsest.BOF <> True Then
				rsest.MoveFirst()
				Do While rsest.EOF <> True
					' A non-null field 13 starts a subcategory, and the inner loop skips the
					' following rows with the same value. For example, field 13 values 2, 2, 5
					' give two subcategory nodes.
					If IsDBNull(rsest.Fields(13).Value) <> True Then
						strb = CStr(rsest.Fields(13).Value)
						stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
						nodea1 = nodex1.Nodes.Add(rsest.Fields(14).Value)
						nodea1.Tag = "subcategory" & "~" & stra
						nodea1.ForeColor = System.Drawing.Color.DarkSlateBlue
						' add this node to a new node for the nodes below
						noder1 = nodea1.Nodes.Add("item")
						rsest.MoveNext()
						Do While rsest.EOF <> True
							If rsest.Fields(13).Value = CShort(strb) Then
								rsest.MoveNext()
							Else
								strb = CStr(rsest.Fields(13).Value)
								Exit Do
							End If
						Loop 
					Else
						' Rows without a subcategory become leaves: "part" titled with field 3, or
						' "space" with a blank title.
						If IsDBNull(rsest.Fields(3).Value) <> True Then
							strb = CStr(rsest.Fields(3).Value)
							stra1 = "part"
						Else
							strb = " "
							stra1 = "space"
						End If
						nodea1 = nodex1.Nodes.Add(strb)
						If IsDBNull(rsest.Fields(16).Value) <> True Then
							stre = CStr(rsest.Fields(16).Value)
							strg = CStr(rsest.Fields(17).Value)
							strf = CStr(rsest.Fields(18).Value)
						Else
							stre = "_"
							strg = "_"
							strf = "_"
						End If
						If Not IsDBNull(rsest.Fields(13).Value) Then
							strc = CStr(rsest.Fields(13).Value)
							strd = CStr(rsest.Fields(14).Value)
							str2 = CStr(rsest.Fields(15).Value)
						Else
							strc = "_"
							strd = "_"
							str2 = "_"
						End If
						' The leaf tag packs ten values joined by "_": fields 8 and 0, the title,
						' then fields 9 and 13 to 18, with "_" standing in for nulls.
						stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & strb & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
						nodea1.Tag = stra1 & "~" & stra
						rsest.MoveNext()
					End If
				Loop 
			Else
				' An empty recordset leaves the group with no children, because the placeholder
				' was already cleared.
				GoTo done_expand
			End If
			' rsest is reopened on the same group so it is still positioned on this group after
			' the expand.
			close_rsest()
			open_group(CStr(nodex1.Tag))

			TreeView1.SelectedNode = nodex1
			Me.Cursor = System.Windows.Forms.Cursors.Default
			cleartext()
			' A group's parent node is its category, whose text goes into SectionName.
			Me.SectionName.Text = nodex1.Parent.Text
			TextBox1.Text = GroupName
			Text2.Text = ""
		Else
		End If

		check_subcategory(nodex1)

		If Microsoft.VisualBasic.Left(CStr(nodex1.Tag), 8) = "category" Then
			If nodex1.GetNodeCount(True) > 1 Then
				Me.Cursor = System.Windows.Forms.Cursors.Default
				Exit Sub
			Else
				nodex1.Nodes.Clear()
			End If
			' For category rows, each run of equal non-null field 16 values becomes one group
			' node.
			open_category(CStr(nodex1.Tag))
			rsest.MoveFirst()
			Do While rsest.EOF <> True
				If IsDBNull(rsest.Fields(16).Value) <> True Then
					strb = CStr(rsest.Fields(16).Value)
					stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(16).Value & "_" & rsest.Fields(17).Value
					nodea1 = nodex1.Nodes.Add(rsest.Fields(17).Value)
					nodea1.Tag = "group" & "~" & stra
					nodea1.ForeColor = System.Drawing.Color.MediumBlue
					noder1 = nodea1.Nodes.Add("item")
					rsest.MoveNext()
					Do While rsest.EOF <> True
						' A null field 16 jumps to done_group without advancing, so that same row
						' is handled as a subcategory or leaf. A changed value goes through
						' found_group to start the next group on the current row.
						If IsDBNull(rsest.Fields(16).Value) <> True Then
							If rsest.Fields(16).Value = CShort(strb) Then
								rsest.MoveNext()
							Else
								strb = CStr(rsest.Fields(16).Value)
								GoTo found_group
							End If
						Else
							GoTo done_group
						End If
					Loop 
					GoTo found_group
				Else
					GoTo done_group
				End If

done_group: 
				If IsDBNull(rsest.Fields(13).Value) <> True Then
					strb = CStr(rsest.Fields(13).Value)
					stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
					nodea1 = nodex1.Nodes.Add(rsest.Fields(14).Value)
					nodea1.Tag = "subcategory" & "~" & stra
					nodea1.ForeColor = System.Drawing.Color.DarkSlateBlue
					' add this node to a new node for the nodes below
					noder1 = nodea1.Nodes.Add("item")
					rsest.MoveNext()
					Do While rsest.EOF <> True
						If rsest.Fields(13).Value = CShort(strb) Then
							rsest.MoveNext()
						Else
							strb = CStr(rsest.Fields(13).Value)
							Exit Do
						End If
					Loop 
				Else
					' Here each null field gets its own "_", unlike the group branch, which
					' replaces fields 16–18 and 13–15 as sets.
					If IsDBNull(rsest.Fields(3).Value) <> True Then
						str3 = CStr(rsest.Fields(3).Value)
					Else
						str3 = " "
					End If
					If IsDBNull(rsest.Fields(16).Value) <> True Then
						stre = CStr(rsest.Fields(16).Value)
					Else
						stre = "_"
					End If
					If IsDBNull(rsest.Fields(17).Value) <> True Then
						strg = CStr(rsest.Fields(17).Value)
					Else
						strg = "_"
					End If
					If IsDBNull(rsest.Fields(18).Value) <> True Then
						strf = CStr(rsest.Fields(18).Value)
					Else
						strf = "_"
					End If
					If IsDBNull(rsest.Fields(13).Value) <> True Then
						strc = CStr(rsest.Fields(13).Value)
					Else
						strc = "_"
					End If
					If IsDBNull(rsest.Fields(14).Value) <> True Then
						strd = CStr(rsest.Fields(14).Value)
					Else
						strd = "_"
					End If

					If IsDBNull(rsest.Fields(15).Value) <> True Then
						str2 = CStr(rsest.Fields(15).Value)
					Else
						str2 = "_"
					End If
					stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
					cleartext()

					' Leaf rows also copy fields 8 and 9 into the text boxes, so the last leaf
					' read sets them.
					Text1.Text = CStr(rsest.Fields(8).Value)
					If IsDBNull(rsest.Fields(9).Value) <> True Then
						SectionName.Text = CStr(rsest.Fields(9).Value)
						Text2.Text = ""
					Else
					End If
					If IsDBNull(rsest.Fields(3).Value) <> True Then
						nodea1 = nodex1.Nodes.Add(str3)
						nodea1.Tag = "part" & "~" & stra
					Else
						nodea1 = nodex1.Nodes.Add(str3)
						nodea1.Tag = "space" & "~" & stra
					End If
					rsest.MoveNext()
				End If
found_group: 
			Loop 
			close_rsest()
			Me.Cursor = System.Windows.Forms.Cursors.Default
		Else
		End If
done_expand: 
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Exit Sub
errorhandler: 
		Select Case Err.Number
			Case 91
				Resume category_retry
			Case 35601
				Resume Next
		End Select

		' Any other error is shown, and the handler resumes at done_expand so the cursor is reset.
		MsgBox(Err.Description & "  ")
		Resume done_expand
		Resume Next
	End Sub
	
	
	Sub open_group_subcategory(ByVal node_x As System.Windows.Forms.TreeNode)

		disect_subcat_tag(CStr(node_x.Tag))
		disect_group_tag(CStr(node_x.Parent.Tag))
		intx = subsectionNumber
		inta = Section_Number
		' The connection is opened only when its ADO State is closed (0), and an open recordset
		' (1) is closed before it is reopened.
		If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
		If rsest.State = 1 Then rsest.Close()
		' Str(Val(GroupNumber)) turns a text such as "07" into the numeric literal " 7". The query
		' is ordered by Tag, grouptag and subtag.
		rsest.Open("select * from [items] where [SectionNumber] = " & inta & " and [GroupNumber] = " & Str(Val(GroupNumber)) & " and [subSectionNumber] = " & intx & " Order By   Tag,grouptag, subtag ", dbestconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
	End Sub
	
#End Region

End Class
