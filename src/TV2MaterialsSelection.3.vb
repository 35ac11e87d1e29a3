' Loads item rows from a database into a materials tree and, when a part is double-clicked, copies
' that item into the estimate detail table and the grid on EstmateTakeOffForm. check_subcategory
' fills a subcategory node's children from the shared recordset rsest. It first calls
' open_subcategory, or open_group followed by open_group_subcategory, so that rsest is open. Each
' child's tag is "part~" or "space~" followed by a key that joins fields 8, 0, 3, 9 and 13 to 18
' with underscores, writing "_" for nulls. The double-click handler builds the same key for each
' row and compares it with node_key from get_node_key, so the two key builders must stay
' identical. State passes through form-level variables such as nodex, nodex1, rsest, GroupNumber
' and datasrcstr.
Option Strict Off
Option Explicit On
Partial Friend Class TV2MaterialsSelection
	Inherits System.Windows.Forms.Form
	Public WithEvents Shape1 As System.Windows.Forms.Label

	Private Sub check_subcategory(ByVal tree_node As System.Windows.Forms.TreeNode)
		On Error GoTo error_check_subcat
		nodex1 = tree_node
		If Strings.Left(nodex1.Tag, 11) = "subcategory" Then
			' A node with more than one child is treated as already loaded and left alone. With
			' zero or one child, the children are cleared and rebuilt.
			If nodex1.GetNodeCount(False) > 1 Then
				Me.Cursor = Cursors.Default
				Exit Sub
			Else
				nodex1.Nodes.Clear()
				Dim Parent_Node As System.Windows.Forms.TreeNode
				Parent_Node = nodex1.Parent
				
				' The parent's tag prefix decides which routine opens rsest with the matching
				' items.
				If Strings.Left(Parent_Node.Tag, 8) = "category" Then
					open_subcategory((nodex1.Tag))
					
				ElseIf Strings.Left(Parent_Node.Tag, 5) = "group" Then 
					open_group((Parent_Node.Tag))
					open_group_subcategory((nodex1))
				End If
				' If the recordset is empty at BOF, the method leaves here, before the cursor is
				' reset.
				If rsest.BOF Then Exit Sub
				rsest.MoveFirst()
				Do Until rsest.EOF
					' A row whose field 16 is set but differs from GroupNumber is skipped. A row
					' with a null field 16 is kept.
					If Not (IsDBNull(rsest.Fields(16).Value)) Then
						If (rsest.Fields(16).Value <> GroupNumber) Then
							GoTo SkipRecord
						End If
					End If
					' When field 3 is null, the node gets blank text and a "space" tag, so the
					' double-click handler does nothing further with it.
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
					' Each null optional field adds an extra underscore. For example, fields
					' 8="A", 0=5, 3="Wire" and 9="B", with all six optional fields null, give
					' "A_5_Wire_B" followed by twelve underscores.
					stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & strb & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
					nodea1.Tag = stra1 & "~" & stra
SkipRecord: 
					rsest.MoveNext()
				Loop 
				
				
				
				Call cleartext()
				' Under a category, the section label is the parent's text. Under a group, it is
				' the grandparent's text, and the group name goes into TextBox1.
				If Strings.Left(nodex1.Parent.Tag, 8) = "category" Then
					Me.SectionName.Text = (nodex1.Parent.Text)
					TextBox1.Text = ""
				ElseIf Strings.Left(nodex1.Parent.Tag, 5) = "group" Then 
					Me.SectionName.Text = (nodex1.Parent.Parent.Text)
					TextBox1.Text = (nodex1.Parent.Text)
				End If
				
				Text2.Text = subsectionName
				Me.Cursor = Cursors.Default
				
			End If
		End If
		
		Exit Sub
' On any error, the message is shown, the tree is rebuilt from load_categorys and the failing node
' is selected again if it is still set.
error_check_subcat: 
		MsgBox(Err.Description)
		TreeView1.Nodes.Clear()
		Call load_categorys()
		TreeView1.Focus()
		If Not nodex1 Is Nothing Then
			TreeView1.SelectedNode = nodex1
		End If
		
	End Sub
	
	
	''' <summary>
	''' Reads the section, group and subsection numbers from the node's tag and its parent's tag
	''' through the two disect routines, then reopens rsest on the items that match all three. The
	''' results are sorted by tag, group tag and subtag.
	''' </summary>
	Public Sub open_group_subcategory(ByVal node_x As System.Windows.Forms.TreeNode)
		Call disect_subcat_tag((node_x.Tag))
		Call disect_group_tag((node_x.Parent.Tag))
		
		intx = subsectionNumber
		inta = Section_Number
		If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
			dbestconn.Open(dftprovstring & "Data Source=" & datapath)
		End If
		If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
			rsest.Close()
		End If
		rsest.Open("select * from [items] where [SectionNumber] = " & inta & " and [GroupNumber] = " & GroupNumber & " and [subSectionNumber] = " & intx & " Order By   Tag,grouptag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		
		
	End Sub
	
	''' <summary>
	''' Node labels can never be edited by the user.
	''' </summary>
	Private Sub TreeView1_BeforeLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.BeforeLabelEdit
		e.CancelEdit = True
	End Sub
	''' <summary>
	''' Acts on nodex, the node selected elsewhere. If nodex is not set, the handler returns at
	''' once.
	''' </summary>
	Private Sub TreeView1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TreeView1.DoubleClick
		If nodex Is Nothing Then
			Exit Sub
		End If
		str3 = nodex.Tag
		Call get_node_key((str3))
		
		' Only part nodes are added to the estimate. Space nodes stop here.
		If Strings.Left(nodex.Tag, 4) = "part" Then
			strx = nodex.Name
			stry = nodex.Text
			If eddbconn.State = ADODB.ObjectStateEnum.adStateOpen Then
				eddbconn.Close()
			End If
			eddbconn.Open(dftprovstring & dftopenstring)
			edrs.Open("select * from [EstimateDetail]", eddbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
			Call open_rsest()
			inta = rsest.Fields.Count
			' ReDim without Preserve clears the array and sizes it to indexes 0 through the field
			' count.
			ReDim datasrcstr(inta)
			' Shape1 turns green while the search runs and goes back to the control colour
			' afterwards.
			Shape1.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 255, 0))
			Shape1.Refresh()
			Beep()
			rsest.MoveFirst()
			Do Until rsest.EOF
				' Rows with a null field 3 are skipped, the same rows that check_subcategory
				' tagged as "space".
				If IsDBNull(rsest.Fields(3).Value) Then
				Else
					If Not (IsDBNull(rsest.Fields(13).Value)) Then
						strc = rsest.Fields(13).Value
					Else
						strc = "_"
					End If
					If Not (IsDBNull(rsest.Fields(14).Value)) Then
						strd = rsest.Fields(14).Value
					Else
						strd = "_"
					End If
					If Not IsDBNull(rsest.Fields(15).Value) Then
						str2 = rsest.Fields(15).Value
					Else
						str2 = "_"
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
					stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & rsest.Fields(3).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
					If node_key = stra Then
						For a = 0 To rsest.Fields.Count - 1
							If IsDBNull(rsest.Fields(a).Value) Then
								' A null field is stored as 0. The text boxes below turn "0" back
								' into an empty string.
								datasrcstr(a) = 0
							Else
								datasrcstr(a) = rsest.Fields(a).Value
							End If
						Next 
						Dim rowCount As Short
						Dim newRow As Short
						rowCount = EstmateTakeOffForm.MSHFlexGrid2.Rows
						' The new detail row is numbered one less than the grid's current row
						' count. For example, a grid with 5 rows gets number 4, and AddItem places
						' that row at index 5.
						newRow = rowCount - 1
						edrs.AddNew()
						edrs.Fields(0).Value = newRow
						edrs.Fields(1).Value = datasrcstr(1)
						edrs.Fields(2).Value = datasrcstr(2)
						edrs.Fields(4).Value = datasrcstr(3)
						edrs.Fields(5).Value = datasrcstr(4)
						' Applies the markup percent in field 12 to the cost in field 5. For
						' example, 10 with a markup of 15 gives 10 + 1.5 = 11.5.
						edrs.Fields(6).Value = datasrcstr(5) + (datasrcstr(5) * (datasrcstr(12) / 100))
						edrs.Fields(7).Value = datasrcstr(6)
						edrs.Fields(8).Value = datasrcstr(7)
						edrs.Fields(12).Value = datasrcstr(8)
						edrs.Fields(13).Value = datasrcstr(9)
						edrs.Fields(14).Value = datasrcstr(10)
						edrs.Fields(16).Value = datasrcstr(12)
						edrs.Fields(17).Value = jobidnumber
						edrs.Update()
						EstmateTakeOffForm.MSHFlexGrid2.AddItem(CStr(newRow))
						' AddItem appends the row at index rowCount, so these calls fill in the
						' row just added.
						EstmateTakeOffForm.MSHFlexGrid2.set_TextMatrix(rowCount, 2, edrs.Fields(4).Value)
						EstmateTakeOffForm.MSHFlexGrid2.set_TextMatrix(rowCount, 3, edrs.Fields(5).Value)
						EstmateTakeOffForm.MSHFlexGrid2.set_TextMatrix(rowCount, 4, edrs.Fields(6).Value)
						EstmateTakeOffForm.MSHFlexGrid2.set_TextMatrix(rowCount, 5, edrs.Fields(7).Value)
						EstmateTakeOffForm.MSHFlexGrid2.set_TextMatrix(rowCount, 6, edrs.Fields(8).Value)
						EstmateTakeOffForm.MSHFlexGrid2.Refresh()

						' After the first match, all four connections are closed and the method
						' returns. Later rows are never checked.
						edrs.Close()
						eddbconn.Close()
						rsest.Close()
						dbestconn.Close()
						
						nodex = Nothing
						Shape1.BackColor = System.Drawing.SystemColors.Control
						Shape1.Refresh()
						txtMfr(1).Text = datasrcstr(1)
						txtCatalogno(1).Text = datasrcstr(2)
						txtDescription(1).Text = datasrcstr(3)
						txtUnit(1).Text = datasrcstr(4)
						txtMatcost(1).Text = datasrcstr(5)
						txtLabrate(1).Text = datasrcstr(6)
						txtTax(1).Text = datasrcstr(7)
						Text1.Text = datasrcstr(8)
						Me.SectionName.Text = datasrcstr(9)
						txtmarkup(1).Text = datasrcstr(12)
						Text2.Text = datasrcstr(14)
						If Text2.Text = "0" Then
							Text2.Text = ""
						End If
						TextBox1.Text = datasrcstr(17)
						If TextBox1.Text = "0" Then
							TextBox1.Text = ""
						End If
						Exit Sub
					End If
				End If
				rsest.MoveNext()
			Loop 
			
			' When no row matches, the indicator is reset and the labels are filled from
			' datasrcstr, which was redimensioned earlier in this call.
			nodex = Nothing
			Shape1.BackColor = System.Drawing.SystemColors.Control
			Text1.Text = datasrcstr(8)
			Me.SectionName.Text = datasrcstr(9)
			Text2.Text = datasrcstr(14)
			If Text2.Text = "0" Then
				Text2.Text = ""
			End If
			TextBox1.Text = datasrcstr(17)
			If TextBox1.Text = "0" Then
				TextBox1.Text = ""
			End If
		End If
	End Sub
	''' <summary>
	''' Entering the tree makes the price and catalogue fields read-only, so they only show what the
	''' tree selection supplies.
	''' </summary>
	Private Sub TreeView1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TreeView1.Enter
		
		txtUnit(1).ReadOnly = True
		txtMatcost(1).ReadOnly = True
		txtLabrate(1).ReadOnly = True
		txtTax(1).ReadOnly = True
		txtmarkup(1).ReadOnly = True
		txtMfr(1).ReadOnly = True
		txtCatalogno(1).ReadOnly = True
		
	End Sub
	Private Sub TreeView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseUp
	End Sub
End Class
