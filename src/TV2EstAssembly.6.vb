' Turns tree-node tags into section, group and subsection numbers, loads the matching rows from
' the items table and lists them as children of a subcategory node. check_subcategory drives this
' and then walks the shared recordset rsest. The parse results pass through shared fields such as
' GroupNumber and Section_Number, so the tag must be parsed before the query is opened.
Option Strict Off
Option Explicit On
Imports ADODB
Imports VB = Microsoft.VisualBasic
Partial Friend Class TV2EstAssembly
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Reads the key as section number, section name, and so on, then group number and group name;
	''' "3_Walls_7_Doors" gives 3, "Walls", "7" and "Doors". The key needs at least two underscores
	''' for the backward scans to stop.
	''' </summary>
	Sub disect_group_tag(ByVal group_tag As String)
		get_node_key(group_tag)
		stra = node_key
		intx = Len(stra)
		inta = 1
		inty = 0
		Dim a As Integer
		a = 0
		c = 1
		strc = ""
		
		' Walks back from the end. When the last underscore is found at distance a, the text after
		' it is the group name, and inta ends at a + 1, so the cut below keeps only the text
		' before that underscore.
		Do While c
			a = a + 1
			strb = VB.Right(stra, a)
			strx = VB.Left(strb, 1)
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, inta - 1)
			End If
			inta = inta + 1
		Loop 
		GroupName = strc
		stra = VB.Left(stra, intx - inta + 1)
		
		inty = 0
		c = 1
		b = 1
		Do While c
			inty = inty + 1
			strb = VB.Right(stra, inty)
			strx = VB.Left(strb, 1)
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, b - 1)
			End If
			Module1.a = Module1.a + 1
			b = b + 1
		Loop 
		' CShort fails on a non-numeric group part and drops leading zeros, so "07" is stored as
		' "7".
		GroupNumber = CStr(CShort(strc))
		
		stra = node_key
		intx = Len(stra)
		c = 1
		inty = 0
		strc = ""
		Do While c
			inty = inty + 1
			strb = VB.Left(stra, inty)
			strx = VB.Right(strb, 1)
			If strx = "_" Then
				c = 0
			Else
				strc = strc & strx
			End If
		Loop 
		Section_Number = CShort(strc)
		' Skips the section number and its underscore so the next scan collects the section name
		' up to the following underscore.
		strx = VB.Right(stra, intx - inty)
		c = 1
		a = 0
		str1 = ""
		Do While c
			a = a + 1
			strb = VB.Left(strx, a)
			str2 = VB.Right(strb, 1)
			If str2 = "_" Then
				c = 0
			Else
				str1 = str1 & str2
			End If
		Loop 
		section_Name = str1
	End Sub
	
	Sub open_group_subcategory(ByVal node_x As System.Windows.Forms.TreeNode)
		
		disect_subcat_tag(CStr(node_x.Tag))
		disect_group_tag(CStr(node_x.Parent.Tag))
		
		intx = subsectionNumber
		inta = Section_Number
		
		' The connection is opened only when it is closed. The recordset is closed first because
		' ADO cannot open a recordset that is already open.
		If dbestconn.State = ObjectStateEnum.adStateClosed Then
			dbestconn.Open(dftprovstring & "Data Source=" & datapath)
		End If
		
		If rsest.State = ObjectStateEnum.adStateOpen Then
			rsest.Close()
		End If
		rsest.Open("select * from [items] where [SectionNumber] = " & inta & " and [GroupNumber] = " & GroupNumber & " and [subSectionNumber] = " & intx & " Order By   Tag,grouptag, subtag ", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
	End Sub
	
	Private Sub check_subcategory(ByVal tree_node As System.Windows.Forms.TreeNode)
		Dim parent_parent_node As System.Windows.Forms.TreeNode
		On Error GoTo err_hand
		nodex1 = tree_node
		If VB.Left(CStr(nodex1.Tag), 11) = "subcategory" Then
			' A subcategory with more than one descendant is treated as already filled; otherwise
			' its children are rebuilt.
			If nodex1.GetNodeCount(True) > 1 Then
				Cursor = System.Windows.Forms.Cursors.Default
				Exit Sub
			Else
				nodex1.Nodes.Clear()
				'Export the items in the subcategory to the item treeview.
				parent_parent_node = nodex1.Parent
				If VB.Left(CStr(parent_parent_node.Tag), 8) = "category" Then
					open_subcategory(CStr(nodex1.Tag))
				ElseIf VB.Left(CStr(parent_parent_node.Tag), 5) = "group" Then 
					open_group(CStr(parent_parent_node.Tag))
					open_group_subcategory(nodex1)
				End If
				If rsest.BOF Then
					Exit Sub
				End If
				rsest.MoveFirst()
				Do While Not rsest.EOF
					' Skips rows whose field 16 is set but differs from GroupNumber. MoveNext is
					' called here because the jump bypasses the usual one.
					If Not IsDbNull(rsest.Fields(16).Value) Then
						If rsest.Fields(16).Value <> GroupNumber Then
							rsest.MoveNext()
							GoTo more_records
						End If
					End If
					If Not IsDbNull(rsest.Fields(3).Value) Then
						strb = CStr(rsest.Fields(3).Value)
						stra1 = "part"
					Else
						strb = " "
						stra1 = "space"
					End If
					nodea1 = nodex1.Nodes.Add(strb)
					If Not IsDbNull(rsest.Fields(16).Value) Then
						stre = CStr(rsest.Fields(16).Value)
					Else
						stre = "_"
					End If
					
					If Not IsDbNull(rsest.Fields(17).Value) Then
						strg = CStr(rsest.Fields(17).Value)
					Else
						strg = "_"
					End If
					If Not IsDbNull(rsest.Fields(18).Value) Then
						strf = CStr(rsest.Fields(18).Value)
					Else
						strf = "_"
					End If
					If Not IsDbNull(rsest.Fields(13).Value) Then
						strc = CStr(rsest.Fields(13).Value)
					Else
						strc = "_"
					End If
					If Not IsDbNull(rsest.Fields(14).Value) Then
						strd = CStr(rsest.Fields(14).Value)
					Else
						strd = "_"
					End If
					If Not IsDbNull(rsest.Fields(15).Value) Then
						str2 = CStr(rsest.Fields(15).Value)
					Else
						str2 = "_"
					End If
					' Fields 13 to 18 fall back to "_" when null. The word before "~" records
					' whether the row had a part name.
					stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & strb & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
					nodea1.Tag = stra1 & "~" & stra
					rsest.MoveNext()
					
more_records: 
				Loop 
				cleartext()
				If VB.Left(CStr(nodex1.Parent.Tag), 8) = "category" Then
					SectionName.Text = nodex1.Parent.Text
					TextBox1.Text = ""
				ElseIf VB.Left(CStr(nodex1.Parent.Tag), 5) = "group" Then 
					SectionName.Text = nodex1.Parent.Parent.Text
					TextBox1.Text = nodex1.Parent.Text
				End If
				Text2.Text = subsectionName
				Cursor = System.Windows.Forms.Cursors.Default
			End If
			Exit Sub
		End If
		Exit Sub
		
' On an error, the message is shown, the whole tree is reloaded, and the last handled node is
' reselected if it is set.
err_hand: 
		MsgBox(Err.Description)
		TreeView1.Nodes.Clear()
		load_categorys()
		TreeView1.Focus()
		If nodex1 Is Nothing = False Then
			TreeView1.SelectedNode = nodex1
		End If
		Exit Sub
	End Sub
	
End Class
