' Lets the user pick material items from a tree and add them to an estimate. check_subcategory
' fills a subcategory node when it is opened: it parses the tag through get_node_key and
' disect_subcat_tag, queries items into the shared rsest recordset, and adds one child per row,
' tagged "part~" or "space~" plus an underscore-joined key of ten row fields. Double-clicking a
' part node rebuilds that key for each row until one matches, then writes the row to
' EstimateDetail, appends it to the estimate grid and shows it in the text boxes. Methods pass
' data through form-level variables such as stra, strc, intx, node_key and the section fields, so
' each call overwrites values left by the one before.
Option Strict Off
Option Explicit On
Partial Friend Class TV2MatSelect2
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Label used as a status light: the double-click handler turns it green while a part is being
	''' added and back to the control colour afterwards.
	''' </summary>
	Public WithEvents Shape1 As System.Windows.Forms.Label
	Private Sub check_subcategory(ByVal tree_node As System.Windows.Forms.TreeNode)

		On Error GoTo check_subcat_error

		nodex1 = tree_node

		If Microsoft.VisualBasic.Left(nodex1.Tag, 11) <> "subcategory" Then Exit Sub
		' A node with more than one descendant is taken as already filled; one with zero or one
		' has its children cleared and rebuilt.
		If nodex1.GetNodeCount(True) > 1 Then
			Me.Cursor = System.Windows.Forms.Cursors.Default
			Exit Sub
		Else


			nodex1.Nodes.Clear()
			Dim p_node As System.Windows.Forms.TreeNode : p_node = nodex1.Parent
			' Under a category the subcategory tag itself is parsed and queried; under a group,
			' open_group and open_group_subcategory prepare rsest before the loop.
			If Microsoft.VisualBasic.Left(p_node.Tag, 8) = "category" Then
				open_subcategory(nodex1.Tag)
			ElseIf Microsoft.VisualBasic.Left(p_node.Tag, 5) = "group" Then
				open_group(p_node.Tag)
				open_group_subcategory(nodex1)
			End If

			' An empty result skips straight to updating the section text boxes.
			If rsest.BOF = True Then GoTo exit_check_sub
			rsest.MoveFirst()


' Jumping to nextz after MoveNext re-tests EOF. A row with a value in field 16 is kept only under
' a group, and only when that value equals GroupNumber; rows with field 16 null are kept under
' either parent.
nextz:
			Do Until rsest.EOF
				If Not IsDBNull(rsest.Fields(16).Value) Then
					If Microsoft.VisualBasic.Left(p_node.Tag, 8) = "category" OrElse rsest.Fields(16).Value <> GroupNumber Then
						rsest.MoveNext()
						GoTo nextz
					End If
				End If
				' Rows with no field 3 become blank "space" nodes; the rest become "part" nodes
				' that the double-click handler can add.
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
				' Null fields become "_" so the key always has ten slots; the double-click handler
				' rebuilds this string from each row and compares it with the text after the
				' tilde. Example: fields 8, 0, 3, 9 of A, 7, Box, ea with the rest null give
				' "A_7_Box_ea" followed by twelve underscores.
				stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & strb & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
				nodea1.Tag = stra1 & "~" & stra
				rsest.MoveNext()
			Loop
		End If
exit_check_sub:
		cleartext()

		' A category parent is the section itself; under a group the grandparent is the section
		' and the group name goes to TextBox1.
		If Microsoft.VisualBasic.Left(nodex1.Parent.Tag, 8) = "category" Then
			SectionName.Text = nodex1.Parent.Text
			TextBox1.Text = ""
		ElseIf Microsoft.VisualBasic.Left(nodex1.Parent.Tag, 5) = "group" Then
			SectionName.Text = nodex1.Parent.Parent.Text
			TextBox1.Text = nodex1.Parent.Text
		End If
		Text2.Text = subsectionName
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Exit Sub
' Any error shows its message, rebuilds the whole tree with load_categorys and assigns the node
' that was being expanded as the selection.
check_subcat_error:
		MsgBox(Err.Description)
		TreeView1.Nodes.Clear()

		load_categorys()
		TreeView1.Focus()
		If nodex1 Is Nothing = False Then


			TreeView1.SelectedNode = nodex1
		End If
	End Sub
	''' <summary>
	''' Sets node_key to the text after the last tilde, scanning one character at a time from the
	''' right; the tag is expected to contain a tilde. Example: "part~A_B" checks B, _, A, then
	''' finds ~ at step four and yields "A_B".
	''' </summary>
	Sub get_node_key(ByVal nodetag As String)
		stra = nodetag
		intx = Len(stra)
		inta = 1
		c = 1
		inty = 0
		strc = ""


		Do While c <> 0
			inty = inty + 1

			strb = Microsoft.VisualBasic.Right(stra, inty)


			strx = Microsoft.VisualBasic.Left(strb, 1)
			If strx = "~" Then
				c = 0
				' inta equals inty here, so inta - 1 is the count of characters right of the
				' tilde.
				strc = Microsoft.VisualBasic.Right(stra, inta - 1)
			End If
			inta = inta + 1
		Loop

		node_key = strc
	End Sub
	''' <summary>
	''' Reads the last two and first two underscore fields of a subcategory key. Example:
	''' "subcategory~3_Lighting_12_Fixtures" gives subsectionName Fixtures, subsectionNumber 12,
	''' Section_Number 3 and section_Name Lighting.
	''' </summary>
	Sub disect_subcat_tag(ByVal subcat_tag As String)


		get_node_key((subcat_tag))
		stra = node_key
		intx = Len(stra)
		inta = 1
		inty = 0
		Dim charCount As Integer = 0
		c = 1
		strc = ""
		'*** get subsection name ***
		Do While c <> 0
			charCount = charCount + 1
			strb = Microsoft.VisualBasic.Right(stra, charCount)

			strx = Microsoft.VisualBasic.Left(strb, 1)

			If strx = "_" Then
				c = 0
				strc = Microsoft.VisualBasic.Right(stra, inta - 1)
			End If

			inta = inta + 1
		Loop

		subsectionName = strc
		'*** get subsection name ***
		'*** get subsection number ***
		stra = Microsoft.VisualBasic.Left(stra, intx - inta + 1)
		inty = 0

		c = 1
		b = 1
		Do While c <> 0
			inty = inty + 1
			strb = Microsoft.VisualBasic.Right(stra, inty)

			strx = Microsoft.VisualBasic.Left(strb, 1)

			If strx = "_" Then
				c = 0

				strc = Microsoft.VisualBasic.Right(stra, b - 1)
			End If


			a = a + 1
			b = b + 1


		Loop

		' The text between the last two underscores must be numeric for CShort.
		subsectionNumber = CShort(strc)

		'*** get subsection number ***
		'*** get section number ***
		stra = node_key
		intx = Len(stra)
		c = 1
		inty = 0
		strc = ""

		' Reads from the left up to the first underscore; inty ends at that underscore's position.
		Do While c <> 0
			inty = inty + 1
			strb = Microsoft.VisualBasic.Left(stra, inty)
			strx = Microsoft.VisualBasic.Right(strb, 1)

			If strx = "_" Then
				c = 0
			Else
				strc = CStr(strc) + strx

			End If
		Loop

		Section_Number = CShort(strc)
		'*** get section number ***
		'*** get section Name ***
		strx = Microsoft.VisualBasic.Right(stra, intx - inty)

		c = 1
		charCount = 0
		str1 = ""
		Do While c <> 0
			charCount = charCount + 1
			strb = Microsoft.VisualBasic.Left(strx, charCount)
			str2 = Microsoft.VisualBasic.Right(strb, 1)

			If str2 = "_" Then
				c = 0
			Else
				str1 = CStr(str1) + str2

			End If
		Loop

		section_Name = str1
		'*** get section Name ***

	End Sub
	''' <summary>
	''' Leaves the items for the parsed section and subsection in rsest for check_subcategory to
	''' walk; the connection opens only if closed, and any earlier rsest result is closed first.
	''' </summary>
	Sub open_subcategory(ByVal node_tag As String)
		disect_subcat_tag((node_tag))
		intx = subsectionNumber
		inta = Section_Number

		If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
		If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close()


		' Both numbers come from CShort values, so they enter the SQL as plain integers; ordering
		' by Tag and subtag fixes the child order in the tree.
		rsest.Open("select * from [items] where [SectionNumber] = " & inta & " and [subSectionNumber] = " & intx & " Order By   Tag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
	End Sub
	Private Sub TreeView1_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.BeforeLabelEdit
		' Node labels cannot be edited in place.
		eventArgs.CancelEdit = True
	End Sub
	Private Sub TreeView1_DoubleClick(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TreeView1.DoubleClick
		' The part to add is the selected node (no node click sets nodex in this picker).
		nodex = TreeView1.SelectedNode
		If nodex Is Nothing = True Then Exit Sub
		str3 = nodex.Tag
		' node_key is parsed before the part check, so it is overwritten even when the handler
		' exits.
		get_node_key(str3)
		If Microsoft.VisualBasic.Left(nodex.Tag, 4) <> "part" Then
			Exit Sub
		End If

		If eddbconn.State = ADODB.ObjectStateEnum.adStateOpen Then eddbconn.Close()
		eddbconn.Open(dftprovstring & dftopenstring)


		edrs.Open("select * from [EstimateDetail]", eddbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
		open_rsest()

		inta = rsest.Fields.Count
		' One slot per field index; slot 0 is never filled by the copy loop below.
		ReDim datasrcstr(inta)

		Shape1.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 240, 0))
		Shape1.Refresh()

		Beep()


		rsest.MoveFirst()

		Do Until rsest.EOF
			' Rows without field 3 are space nodes and cannot match a part key.
			If IsDBNull(rsest.Fields(3).Value) Then
				GoTo NEXTX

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
			If Not IsDBNull(rsest.Fields(16).Value) Then
				stre = rsest.Fields(16).Value
				strg = rsest.Fields(17).Value
				strf = rsest.Fields(18).Value
			Else
				stre = "_"
				strg = "_"
				strf = "_"

			End If

			stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & rsest.Fields(3).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
			' Only the first row whose rebuilt key equals node_key is used; the handler leaves the
			' loop after it.
			If node_key = stra Then
				For a = 1 To rsest.Fields.Count - 1
					If IsDBNull(rsest.Fields(a).Value) Then
						datasrcstr(a) = 0
					Else
						datasrcstr(a) = rsest.Fields(a).Value
					End If
				Next a


				intx = EstimateViewEditForm2.MSHFlexGrid2.Rows
				' The new line number is one less than the grid's row count before AddItem, which
				' then places the row at index intx.
				inty = intx - 1
				edrs.AddNew()

				edrs.Fields(0).Value = inty


				edrs.Fields(1).Value = datasrcstr(1)

				edrs.Fields(2).Value = datasrcstr(2)
				edrs.Fields(4).Value = datasrcstr(3)

				edrs.Fields(5).Value = datasrcstr(4)
				' Stored cost includes the markup percentage from field 12: cost 10 with markup 20
				' gives 10 + 10 × 0.2 = 12.
				edrs.Fields(6).Value = datasrcstr(5) + datasrcstr(5) * (datasrcstr(12) / 100)
				edrs.Fields(7).Value = datasrcstr(6)
				edrs.Fields(8).Value = datasrcstr(7)
				edrs.Fields(12).Value = datasrcstr(8)
				edrs.Fields(13).Value = datasrcstr(9)
				edrs.Fields(14).Value = datasrcstr(10)
				edrs.Fields(16).Value = datasrcstr(12)
				edrs.Fields(17).Value = jobidnumber

				edrs.Update()

				EstimateViewEditForm2.MSHFlexGrid2.AddItem(inty)
				EstimateViewEditForm2.MSHFlexGrid2.set_TextMatrix((intx), 2, edrs.Fields(4).Value)

				EstimateViewEditForm2.MSHFlexGrid2.set_TextMatrix((intx), 3, edrs.Fields(5).Value)

				EstimateViewEditForm2.MSHFlexGrid2.set_TextMatrix((intx), 4, edrs.Fields(6).Value)
				EstimateViewEditForm2.MSHFlexGrid2.set_TextMatrix((intx), 5, edrs.Fields(7).Value)
				EstimateViewEditForm2.MSHFlexGrid2.set_TextMatrix((intx), 6, edrs.Fields(8).Value)

				EstimateViewEditForm2.MSHFlexGrid2.Refresh()


				' Both recordsets and both connections are closed after a match, so the next
				' double-click reopens them.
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
				SectionName.Text = datasrcstr(9)
				txtmarkup(1).Text = datasrcstr(12)
				Text2.Text = datasrcstr(14)
				' Nulls were copied as 0, so zero is shown as blank.
				If Text2.Text = "0" Then Text2.Text = ""
				TextBox1.Text = datasrcstr(17)
				' A non-zero TextBox1 jumps to next6, which writes the same four boxes again; a
				' zero is cleared and the handler ends.
				If TextBox1.Text <> "0" Then GoTo next6
				TextBox1.Text = ""

				Exit Sub
			End If
NEXTX:
			rsest.MoveNext()

		Loop

		' Reached only when no row matches the key.
		edrs.Close()
		eddbconn.Close()
		rsest.Close()
		dbestconn.Close()

		nodex = Nothing
		Shape1.BackColor = System.Drawing.SystemColors.Control
		Shape1.Refresh()
next6:
		Text1.Text = datasrcstr(8)
		SectionName.Text = datasrcstr(9)
		Text2.Text = datasrcstr(14)
		If Text2.Text = "0" Then Text2.Text = ""
		TextBox1.Text = datasrcstr(17)
		If TextBox1.Text = "0" Then TextBox1.Text = ""
	End Sub
	Private Sub TreeView1_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles TreeView1.Enter
		' Entering the tree makes the pricing and catalog text boxes read-only.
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
