' Handles the markup menu command and splits underscore-separated tree node keys into shared
' section and subsection fields. mnuMarkup_Click shows GroupModificationForm and, unless it is
' cancelled, writes txtMUvaluee into field 12 of each item row with a non-null field 3 under the
' selected mdb, category, group or subcategory node. The parser routines scan a key one character
' at a time: from the right for trailing segments and from the left for leading ones. They store
' results in shared variables such as Section_Number, section_Name, subsectionNumber and
' subsectionName rather than returning them. They also share the scratch variables stra, strb,
' strc, strx, a, b, c and inty, so each call overwrites the previous call's state.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class TV3
	Inherits System.Windows.Forms.Form
	
	Public Sub mnuMarkup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMarkup.Click
		str4 = "MarkUp"
		
		' Only the four tag prefixes handled below are accepted, and any other node ends the
		' command before the dialog opens. The category test reads 8 characters, so a subcategory
		' tag does not match it.
		If Not VB.Left(nodeselected1.Tag, 8) = "category" And Not VB.Left(nodeselected1.Tag, 11) = "subcategory" And Not VB.Left(nodeselected1.Tag, 5) = "group" And Not VB.Left(nodeselected1.Tag, 3) = "mdb" Then
			Exit Sub
		End If
		
		' cancelled is reset before the modal dialog so that only a True set during this dialog
		' ends the command.
		cancelled = False
		GroupModificationForm.ShowDialog()
		If cancelled = True Then
			Exit Sub
		End If
		
		nd1a = nodeselected1
		
		If VB.Left(nodeselected1.Tag, 3) = "mdb" Then
			nd1a = nodeselected1
			open_rsestSqlmdb()
			rsest.MoveFirst()
			' No explicit Update is called; with optimistic locking, ADO saves the pending edit to
			' field 12 when MoveNext leaves the record.
			Do While Not rsest.EOF
				If Not IsDbNull(rsest.Fields(3).Value) Then
					rsest.Fields(12).Value = txtMUvaluee
				End If
				rsest.MoveNext()
			Loop 
			rsest.Close()
			dbestconn.Close()
		ElseIf VB.Left(nodeselected1.Tag, 8) = "category" Then 
			nd1a = nodeselected1
			open_rsestSql()
			rsest.MoveFirst()
			Do While Not rsest.EOF
				If Not IsDbNull(rsest.Fields(3).Value) Then
					rsest.Fields(12).Value = txtMUvaluee
				End If
				rsest.MoveNext()
			Loop 
			rsest.Close()
			dbestconn.Close()
		ElseIf VB.Left(nodeselected1.Tag, 5) = "group" Then 
			' The group and subcategory branches open the connection themselves when it is closed,
			' and close any open rsest so it can be reopened.
			If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
				dbestconn.Open(dftprovstring & "Data Source=" & datapath)
			End If
			If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
				rsest.Close()
			End If
			
			' Called before the query, which reads Section_Number and GroupNumber.
			disect_group_tag(nodeselected1.Tag)
			
			' A static cursor with optimistic locking lets the loop below edit rows, taken in tag
			' order.
			rsest.Open("select * from items where SectionNumber = " & CStr(Section_Number) & "  And groupNumber = " & GroupNumber & " Order By  tag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
			rsest.MoveFirst()
			Do While Not rsest.EOF
				If Not IsDbNull(rsest.Fields(3).Value) Then
					rsest.Fields(12).Value = txtMUvaluee
				End If
				rsest.MoveNext()
			Loop 
			rsest.Close()
			dbestconn.Close()
			
		ElseIf VB.Left(nodeselected1.Tag, 11) = "subcategory" Then 
			If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
				dbestconn.Open(dftprovstring & "Data Source=" & datapath)
			End If
			If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
				rsest.Close()
			End If
			' MoveFirst follows directly, so rsest must be open when get_open_string returns.
			get_open_string(nodeselected1)
			rsest.MoveFirst()
			Do While Not rsest.EOF
				If Not IsDbNull(rsest.Fields(3).Value) Then
					rsest.Fields(12).Value = txtMUvaluee
				End If
				rsest.MoveNext()
			Loop 
			rsest.Close()
			dbestconn.Close()
			
		End If
	End Sub
	
	''' <summary>
	''' Positions rsest on the first row whose fields 8 and 9, joined by an underscore, equal the
	''' node key; if no row matches, rsest is left at EOF. Example: key 2_Walls collects 2 before
	''' the first underscore, keeps Walls after it, and rebuilds 2_Walls.
	''' </summary>
	Private Sub findcatmatch(ByVal cat_node As System.Windows.Forms.TreeNode)
		
		get_node_key(cat_node.Tag)
		stra = node_key
		intx = Len(stra)
		c = 1
		inty = 0
		strc = ""
		
		' The key must contain an underscore for this scan to end.
		Do While c <> 0
			inty = inty + 1
			strb = VB.Left(stra, inty)
			strx = VB.Right(strb, 1)
			
			If strx = "_" Then
				c = 0
			Else
				strc = strc & strx
			End If
		Loop 
		
		inta = Len(strc)
		inty = intx - (inta + 1)
		strx = VB.Right(stra, inty)
		stra = strc & "_" & strx
		
		open_rsest()
		
		
		Do While Not rsest.EOF
			If rsest.Fields(8).Value & "_" & rsest.Fields(9).Value = stra Then
				
				Exit Sub
			Else
				
				rsest.MoveNext()
				
				
			End If
			
		Loop 
		
		
	End Sub
	''' <summary>
	''' Parses nodeselected1's key, laid out as Section_Number_..._subsectionNumber_subsectionName.
	''' Example: 2_Walls_5_Doors gives subsectionName Doors, subsectionNumber 5 and Section_Number
	''' 2.
	''' </summary>
	Private Sub findnumbers()
		
		get_node_key(nodeselected1.Tag)
		stra = node_key
		intx = Len(stra)
		a = 1
		c = 1
		inty = 0
		strc = ""
		
		Do While c <> 0
			inty = inty + 1
			strb = VB.Right(stra, inty)
			strx = VB.Left(strb, 1)
			
			If strx = "_" Then
				c = 0
				' a equals inty here, so the last a - 1 characters are the text after the last
				' underscore.
				strc = VB.Right(stra, a - 1)
			End If
			a = a + 1
		Loop 
		
		subsectionName = strc
		' a is now one past the underscore's offset from the right, so this keeps everything
		' before the last underscore: 2_Walls_5 in the example.
		stra = VB.Left(stra, intx - a + 1)
		inty = 0
		c = 1
		b = 1
		Do While c <> 0
			inty = inty + 1
			strb = VB.Right(stra, inty)
			strx = VB.Left(strb, 1)
			
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, b - 1)
			End If
			a = a + 1
			b = b + 1
		Loop 
		
		' CShort raises an error if the segment is not numeric or lies outside -32768 to 32767.
		subsectionNumber = CShort(strc)
		
		
		
		stra = node_key
		intx = Len(stra)
		
		c = 1
		inty = 0
		strc = ""
		Do While c <> 0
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
		
	End Sub
	''' <summary>
	''' Takes the subsection name and number from nd.Tag directly, but the section number and name
	''' from node_key as left by the last get_node_key call.
	''' </summary>
	Private Sub findnamesforadditemsub()
		' Any error, such as a non-numeric segment passed to CShort, jumps to tx and returns
		' quietly, keeping whatever fields were already set.
		On Error GoTo tx
		
		stra = nd.Tag
		intx = Len(stra)
		a = 1
		c = 1
		inty = 0
		strc = ""
		Do While c <> 0
			inty = inty + 1
			strb = VB.Right(stra, inty)
			strx = VB.Left(strb, 1)
			
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, a - 1)
			End If
			a = a + 1
		Loop 
		
		subsectionName = strc
		strb = strc
		inta = Len(strb)
		stra = VB.Left(stra, (intx - (a)) + 1)
		
		inty = 0
		c = 1
		b = 1
		Do While c <> 0
			inty = inty + 1
			strb = VB.Right(stra, inty)
			strx = VB.Left(strb, 1)
			
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, b - 1)
			End If
			a = a + 1
			b = b + 1
		Loop 
		subsectionNumber = CShort(strc)
		stra = node_key
		intx = Len(stra)
		c = 1
		inty = 0
		strc = ""
		Do While c <> 0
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
		
		' inty is the position of the first underscore, so strx is the rest of node_key after it,
		' and section_Name becomes the next segment: Walls for 2_Walls_5_Doors.
		strx = VB.Right(stra, intx - inty)
		c = 1
		inty = 0
		strz = ""
		Do While c <> 0
			inty = inty + 1
			strb = VB.Left(strx, inty)
			str2 = VB.Right(strb, 1)
			
			If str2 = "_" Then
				c = 0
			Else
				
				strz = strz & str2
				
			End If
			
		Loop 
		
		
		section_Name = strz
		
		Exit Sub
tx: 
		
	End Sub
	
	''' <summary>
	''' Runs the same trailing parse as findnumbers on nd1a's key, but section_Name receives
	''' everything after the first underscore. Example: 2_Walls_5_Doors gives Section_Number 2 and
	''' section_Name Walls_5_Doors.
	''' </summary>
	Private Sub tasub_key()
		get_node_key(nd1a.Tag)
		stra = node_key
		intx = Len(stra)
		a = 1
		c = 1
		inty = 0
		strc = ""
		Do While c <> 0
			inty = inty + 1
			strb = VB.Right(stra, inty)
			strx = VB.Left(strb, 1)
			
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, a - 1)
			End If
			a = a + 1
		Loop 
		
		subsectionName = strc
		
		stra = VB.Left(stra, (intx - (a)) + 1)
		inty = 0
		c = 1
		a = 1
		Do While c <> 0
			inty = inty + 1
			strb = VB.Right(stra, inty)
			strx = VB.Left(strb, 1)
			
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, a - 1)
			End If
			a = a + 1
		Loop 
		subsectionNumber = CShort(strc)
		
		stra = node_key
		intx = Len(stra)
		c = 1
		inty = 0
		' a starts at 0 and counts every character, including the underscore, so it ends on the
		' underscore's position.
		a = 0
		strc = ""
		Do While c <> 0
			inty = inty + 1
			a = a + 1
			strb = VB.Left(stra, inty)
			strx = VB.Right(strb, 1)
			
			If strx = "_" Then
				c = 0
			Else
				
				strc = strc & strx
			End If
			
		Loop 
		
		Section_Number = CShort(strc)
		
		strx = VB.Right(stra, intx - a)
		section_Name = strx
	End Sub
	
	''' <summary>
	''' Parses nodeselected.Tag without get_node_key and expects at least seven underscore-separated
	''' segments. Example: 2_7_Brick_Walls_5_Doors_9 gives subsectiontag 9, subsectionName Doors,
	''' subsectionNumber 5, Section_Number 2, SectionTag 7, item_name Brick and section_Name Walls.
	''' </summary>
	Private Sub tasikey()
		stra = nodeselected.Tag
		intx = Len(stra)
		a = 1
		c = 1
		X = 0
		strc = ""
		Do While c <> 0
			X = X + 1
			strb = VB.Right(stra, X)
			strx = VB.Left(strb, 1)
			
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, a - 1)
			End If
			a = a + 1
		Loop 
		
		subsectiontag = strc
		stra = VB.Left(stra, (intx - (a)) + 1)
		X = 0
		c = 1
		b = 1
		Do While c <> 0
			X = X + 1
			strb = VB.Right(stra, X)
			strx = VB.Left(strb, 1)
			
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, b - 1)
			End If
			' a keeps counting across the right-hand scans, so intx - a + 1 below is measured from
			' the original length and drops the second-to-last segment.
			a = a + 1
			b = b + 1
		Loop 
		subsectionName = strc
		stra = VB.Left(stra, (intx - (a)) + 1)
		X = 0
		c = 1
		b = 1
		Do While c <> 0
			X = X + 1
			strb = VB.Right(stra, X)
			strx = VB.Left(strb, 1)
			
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, b - 1)
			End If
			a = a + 1
			b = b + 1
		Loop 
		subsectionNumber = CShort(strc)
		stra = nodeselected.Tag
		intx = Len(stra)
		
		c = 1
		X = 0
		a = 0
		strc = ""
		Do While c <> 0
			X = X + 1
			a = a + 1
			strb = VB.Left(stra, X)
			strx = VB.Right(strb, 1)
			
			If strx = "_" Then
				c = 0
			Else
				
				strc = strc & strx
			End If
			
		Loop 
		
		Section_Number = CShort(strc)
		
		strx = VB.Right(stra, intx - a)
		
		c = 1
		X = 0
		str1 = ""
		Do While c <> 0
			X = X + 1
			' a keeps rising through the left-hand scans and ends on each underscore's position,
			' so Right(stra, intx - a) starts after the segment just read.
			a = a + 1
			strb = VB.Left(strx, X)
			str2 = VB.Right(strb, 1)
			
			If str2 = "_" Then
				c = 0
			Else
				
				str1 = str1 & str2
				
			End If
			
		Loop 
		
		SectionTag = CShort(str1)
		
		strx = VB.Right(stra, intx - a)
		
		c = 1
		X = 0
		strz = ""
		Do While c <> 0
			X = X + 1
			a = a + 1
			strb = VB.Left(strx, X)
			str2 = VB.Right(strb, 1)
			
			If str2 = "_" Then
				c = 0
			Else
				
				strz = strz & str2
				
			End If
			
		Loop 
		
		item_name = strz
		strx = VB.Right(stra, intx - a)
		
		c = 1
		X = 0
		strz = ""
		Do While c <> 0
			X = X + 1
			
			strb = VB.Left(strx, X)
			str2 = VB.Right(strb, 1)
			
			If str2 = "_" Then
				c = 0
			Else
				
				strz = strz & str2
				
			End If
			
		Loop 
		
		section_Name = strz
	End Sub
	
	''' <summary>
	''' Parses nd1a's key. subsectionNumber is first set from the last segment and then replaced by
	''' the third-from-last, so the last segment must still convert to Short.
	''' </summary>
	Private Sub findnames()
		get_node_key(nd1a.Tag)
		
		
		stra = node_key
		intx = Len(stra)
		a = 1
		c = 1
		inty = 0
		strc = ""
		
		Do While c <> 0
			inty = inty + 1
			strb = VB.Right(stra, inty)
			strx = VB.Left(strb, 1)
			
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, a - 1)
			End If
			a = a + 1
		Loop 
		
		
		subsectionNumber = CShort(strc)
		
		
		stra = VB.Left(stra, (intx - (a)) + 1)
		inty = 0
		c = 1
		b = 1
		Do While c <> 0
			inty = inty + 1
			
			strb = VB.Right(stra, inty)
			strx = VB.Left(strb, 1)
			
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, b - 1)
			End If
			a = a + 1
			b = b + 1
			
		Loop 
		
		subsectionName = strc
		stra = VB.Left(stra, (intx - (a)) + 1)
		
		inty = 0
		c = 1
		b = 1
		Do While c <> 0
			inty = inty + 1
			
			strb = VB.Right(stra, inty)
			strx = VB.Left(strb, 1)
			
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, b - 1)
			End If
			a = a + 1
			b = b + 1
			
		Loop 
		subsectionNumber = CShort(strc)
		stra = node_key
		intx = Len(stra)
		c = 1
		inty = 0
		strc = ""
		Do While c <> 0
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
		
		
		strx = VB.Right(stra, intx - inty)
		c = 1
		inty = 0
		str1 = ""
		Do While c <> 0
			inty = inty + 1
			
			strb = VB.Left(strx, inty)
			str2 = VB.Right(strb, 1)
			
			If str2 = "_" Then
				c = 0
			Else
				
				str1 = str1 & str2
				
			End If
			
		Loop 
		
		section_Name = str1
		' This second scan replaces the section_Name set above; it starts intx - inty characters
		' from the right, where inty is now the first name's length plus one.
		strx = VB.Right(stra, intx - inty)
		c = 1
		inty = 0
		strz = ""
		Do While c <> 0
			inty = inty + 1
			
			strb = VB.Left(strx, inty)
			str2 = VB.Right(strb, 1)
			
			If str2 = "_" Then
				c = 0
			Else
				
				strz = strz & str2
				
			End If
			
		Loop 
		
		section_Name = strz
		
	End Sub
End Class
