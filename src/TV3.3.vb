' Drives a tree-view editor over a datasource file. Loading the form restores the saved tree font
' from a settings database, asks the user to pick a datasource file, writes a first record into an
' empty one and fills the tree. Menu handlers send both the classic menu entries and the
' tool-strip entries to shared routines for adding and deleting nodes, resetting the font and
' reloading. A node's kind comes from the prefix of its Tag (mdb, category, group, subcategory,
' part, space). That prefix decides what may be deleted and which detail fields are shown. Record
' access goes through the shared rsest recordset, and close_rsest is called after each use.
#Region "Imports"
Imports ADODB
Imports Microsoft.VisualBasic.Compatibility
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic
Imports System.IO
#End Region

Partial Public Class TV3
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Used by delete_sub to step through the tree while it chooses the node to select after a
	''' removal.
	''' </summary>
	Private nd1a As System.Windows.Forms.TreeNode

	''' <summary>
	''' Rebuilds the whole form state. Besides the form's own load, it is called again to reload
	''' after a datasource is chosen or a section is added, so each step here must tolerate running
	''' more than once.
	''' </summary>
	Private Sub TreeView3_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		mnuGroupRevisions.Enabled = False 'turns off menu item in form load
		ms_open = False
		db_open = True
		Timer1.Enabled = False
		Timer1.Interval = 100
		TreeView3.HotTracking = True
		stra = app_path

		' Resume Next lets a failed open pass silently, so the specific error number can be
		' checked just below; any other failure in this block is ignored.
		On Error Resume Next
		moving = False

		'open fonts table (sosdft.mdb) get last saved font and size variables
		openstring = "data Source=" & app_path & "sosdft.mdb"
		dftprovstring = "provider=microsoft.jet.oledb.4.0;"

		dftdbconn.Open(dftprovstring & openstring)

		' On this error the reinstall message is shown, then End stops the whole program, not only
		' this form.
		If Err.Number = -2147467259 Then
			MsgBox("Unable To Find Installed Files!" & vbNewLine & vbNewLine & "Please Reinstall ZalveNex" & vbNewLine & vbNewLine & "Be Sure To Install To The Default Directory")
			Err.Clear()
			End
		End If

		' Field 0 holds the font name and field 1 the size.
		dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		stra = CStr(dftrs.Fields(0).Value)
		x = CShort(dftrs.Fields(1).Value)

		'set new font values
		TreeView3.Font = VB6.FontChangeName(TreeView3.Font, stra)
		TreeView3.Font = VB6.FontChangeSize(TreeView3.Font, CSng(x)) 'changes size...

		dftrs.Close()
		dftdbconn.Close()


		' Detail boxes are display-only after the load.
		Text1.ReadOnly = True
		SectionName.ReadOnly = True
		TextBox1.ReadOnly = True
		Text2.ReadOnly = True
		txtDescription.ReadOnly = True
		txtUnit.ReadOnly = True
		txtMatCost.ReadOnly = True
		TextBox2.ReadOnly = True
		txtLabRate.ReadOnly = True
		txtTax.ReadOnly = True
		txtMarkUp.ReadOnly = True
		txtMfr.ReadOnly = True
		txtCatalogNo.ReadOnly = True

		'clear details
		cleartext()
		'select datasource
		OpenFileDialog1.Title = "Select Default DataSource"
		OpenFileDialog1.InitialDirectory = app_path
		OpenFileDialog1.Filter = "DataSource Files|*.est"
		OpenFileDialog1.FileName = ""
		OpenFileDialog1.ShowDialog()

		' An empty FileName means the dialog was cancelled. The method does not exit then: the
		' steps below still run with whatever connection string was set before, and the form
		' closes afterwards.
		If OpenFileDialog1.FileName <> "" Then
			strFullPathName = OpenFileDialog1.FileName
			get_filename(strFullPathName)
			connstring = "provider=microsoft.jet.oledb.4.0; data SOURCE=" & strFullPathName
			SaveDataSource(strFullPathName, strFileName)
		Else
			cancelled = True
			' The load runs while the window is being made, so the close waits until it is made.
			Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
		End If

		'load first category node and open database
		datasource_update()
		TreeView3.Nodes.Clear()

		Frame2(0).Text = datasrc
		Frame2(1).Text = "details"

		open_rsest_2()

		' State 0 means the recordset is closed, so the datasource could not be opened; as with a
		' cancel, the close is queued and the following lines still run.
		If rsest.State = 0 Then 'confirms db open
			cancelled = True
			Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
		End If
		' BOF on a freshly opened recordset means there are no rows, so a first record is written
		' to give the tree something to show. Field 9 becomes "Section/Catagory1" because the
		' number 1 is joined as text.
		If rsest.BOF Then
			rsest.AddNew()
			rsest.Fields(0).Value = "1"
			rsest.Fields(3).Value = "Item1"
			rsest.Fields(8).Value = "1"
			rsest.Fields(9).Value = "Section/Catagory" & 1
			rsest.Update()
		End If

		intx = CShort(rsest.RecordCount)

		Label6.Text = CStr(intx) & " Items In DataSource"
		' From here on, errors jump to L0 instead of being skipped.
		On Error GoTo L0
		load_categorys()

		TreeView3.Focus()

		close_rsest()
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Exit Sub
' Error 35601 resumes at the next statement so loading carries on; every other error queues a
' close of the form.
L0:
		Select Case Err.Number
			Case 35601
				Resume Next
		End Select
		Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
	End Sub
	''' <summary>
	''' Each of these handlers ties a classic menu entry and its tool-strip twin to one shared
	''' routine.
	''' </summary>
	Public Sub mnuAddItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddItem.Click, AddItemToolStripMenuItem.Click
		AddItemSub()
	End Sub
	Public Sub mnuAddSection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddSection.Click, AddCategoruToolStripMenuItem.Click
		AddCat()
	End Sub
	Public Sub mnuaddspace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddSpace.Click, AddSpaceToolStripMenuItem.Click
		AddSpace()
	End Sub
	''' <summary>
	''' Deletes the selected item or space from the datasource and from the tree, then selects a
	''' nearby node and refreshes the detail boxes for it. Category, group and subcategory nodes are
	''' refused with a message, and mdb nodes are ignored.
	''' </summary>
	Private Sub delete_sub()
		Dim ndNext As System.Windows.Forms.TreeNode 'node selected after the delete
		Dim ndx As System.Windows.Forms.TreeNode 'hold selectednode info for possible delete
		On Error GoTo L4

		nodeselected1 = TreeView3.SelectedNode
		If nodeselected1 Is Nothing Then
			Exit Sub
		End If
		If CStr(Microsoft.VisualBasic.Left(CStr(nodeselected1.Tag), 3)) = "mdb" Then Exit Sub
		If CStr(Microsoft.VisualBasic.Left(CStr(nodeselected1.Tag), 8)) = "category" Then
			MsgBox("As A Safety Precaution You Are Not Allowed To Delete Categorys" & vbCr & vbCr & "To Delete A Category - Delete All Items/SubSections.")
			Exit Sub
		End If
		If CStr(Microsoft.VisualBasic.Left(CStr(nodeselected1.Tag), 5)) = "group" Then
			MsgBox("As A Safety Precaution You Are Not Allowed To Delete Groups" & vbCr & vbCr & "To Delete A Group Delete All Items/SubSections.")
			Exit Sub
		End If
		If CStr(Microsoft.VisualBasic.Left(CStr(nodeselected1.Tag), 11)) = "subcategory" Then
			MsgBox("As A Safety Precaution You Are Not Allowed To Delete SubSections" & vbCr & vbCr & "To Delete A SubSection Delete All Items.")
			Exit Sub
		End If

		' The key taken from the tag is copied into stra, which the confirm box then reuses for
		' its answer.
		get_node_key(CStr(nodeselected1.Tag))
		stra = node_key
		If CStr(Microsoft.VisualBasic.Left(CStr(nodeselected1.Tag), 4)) = "part" Or CStr(Microsoft.VisualBasic.Left(CStr(nodeselected1.Tag), 5)) = "space" Then 'for an item we dont check for deleting children/siblings
			stra = MsgBox("        Deleting " & vbCr & vbCr & "      *-  " & nodeselected1.Text & "  -*" & vbCr & vbCr & "        Are You Sure??", MsgBoxStyle.YesNo)
			' MsgBox returns 7 for No, so only a Yes goes on to delete.
			If stra = 7 Then
				Exit Sub
			End If

			intd = CShort(nodeselected1.Index)

			ndx = nodeselected1
			TreeView3.SelectedNode = nodeselected1

			'delete database entry 
			findmatch(CStr(TreeView3.SelectedNode.Tag))
			rsest.Delete(AffectEnum.adAffectCurrent)
			rsest.Update()
			close_rsest()
			nd1a = nodeselected1
			' determine which node should be selected next
			If ((nodeselected1.Parent.GetNodeCount(True) = 1)) Then
				If CStr(Microsoft.VisualBasic.Left(CStr(nodeselected1.Parent.Tag), 11)) = "subcategory" Then
					If nodeselected1.Parent.Parent.GetNodeCount(False) = 1 Then
						ndx = nodeselected1.Parent.Parent
						nd1a = nodeselected1.Parent.Parent
					Else
						ndx = nodeselected1.Parent
						nd1a = nodeselected1.Parent
					End If
				Else
					ndx = nodeselected1.Parent
					nd1a = nodeselected1.Parent
				End If
			End If

			' Chooses the next selection: the next sibling first, then the previous one. Failing
			' both, it climbs to the parent and tries the parent's previous and then next sibling,
			' climbing again until a node turns up or a node with no parent is reached.
			Do
				If nd1a.NextNode IsNot Nothing Then
					nd1a = nd1a.NextNode
					Exit Do
				End If

				If nd1a.PrevNode IsNot Nothing Then
					nd1a = nd1a.PrevNode
					Exit Do
				End If

				If nd1a.Parent IsNot Nothing Then

					nd1a = nd1a.Parent

					If nd1a.PrevNode IsNot Nothing Then
						nd1a = nd1a.PrevNode
						Exit Do
					End If

					If nd1a.NextNode IsNot Nothing Then
						nd1a = nd1a.NextNode
						Exit Do
					End If

					If nd1a.Parent IsNot Nothing Then nd1a = nd1a.Parent

				Else
					Exit Do
				End If
			Loop

			' The neighbour is kept before Remove so it can still be selected once ndx has left
			' the tree.
			ndNext = nd1a
			ndx.Remove()

		End If

		nodeselected1 = ndNext

		TreeView3.SelectedNode = nodeselected1

		cleartext()

		'------------------------------------------------------
		If CStr(Microsoft.VisualBasic.Left(CStr(nodeselected1.Tag), 4)) = "part" Then

			findmatch(CStr(TreeView3.SelectedNode.Tag))

			If rsest.BOF Then
				Exit Sub
			End If


			' Null fields become "0" in datasrcstr, so every text box receives a string.
			For a = 0 To rsest.Fields.Count - 1
				If IsDBNull(rsest.Fields(a).Value) Then
					datasrcstr(a) = CStr(0)
				Else
					datasrcstr(a) = CStr(rsest.Fields(a).Value)
				End If
			Next a

			txtMfr.Text = datasrcstr(1)
			txtCatalogNo.Text = datasrcstr(2)
			txtDescription.Text = datasrcstr(3)
			txtUnit.Text = datasrcstr(4)
			txtMatCost.Text = datasrcstr(5)
			txtLabRate.Text = datasrcstr(6)
			txtTax.Text = datasrcstr(7)
			Text1.Text = datasrcstr(8)
			' Fields 14 and 17 are read directly, so a null shows as an empty box rather than 0.
			If Not IsDBNull(rsest.Fields(14).Value) Then
				Text2.Text = CStr(rsest.Fields(14).Value)
			Else
				Text2.Text = ""
			End If
			If Not IsDBNull(rsest.Fields(17).Value) Then
				TextBox1.Text = CStr(rsest.Fields(17).Value)
			Else
				TextBox1.Text = ""
			End If

			SectionName.Text = datasrcstr(9)
			txtMarkUp.Text = datasrcstr(12)
			' The marked-up price is shown only when markup and material cost are both set and not
			' zero. It is cost plus cost times markup percent: 10 and 15 give 10 + 10 × 0.15 =
			' 11.5.
			If Not (txtMarkUp.Text = CStr(0) Or txtMarkUp.Text = CStr(vbNullString)) Then
				If Not (txtMatCost.Text = CStr(0) Or txtMatCost.Text = CStr(vbNullString)) Then
					TextBox2.Visible = True
					Label22.Visible = True
					TextBox2.Text = CStr((CDbl(txtMatCost.Text)) + ((CDbl(txtMatCost.Text()) * (CDbl(txtMarkUp.Text) / 100))))
				End If
			Else
				TextBox2.Text = ""
				TextBox2.Visible = False
				Label22.Visible = False
			End If
			close_rsest()
		End If
		'-------------------------------------------------------
		If CStr(Microsoft.VisualBasic.Left(CStr(nodeselected1.Tag), 11)) = "subcategory" Then

			' A subcategory shows fields 8 and 9 and fields 14 and 17; the item price and markup
			' boxes are blanked.
			findsubcatmatch(nodeselected1)
			If rsest.BOF Then
				Exit Sub
			End If

			For a = 0 To rsest.Fields.Count - 1
				If IsDBNull(rsest.Fields(a).Value) Then
					datasrcstr(a) = CStr(0)
				Else
					datasrcstr(a) = CStr(rsest.Fields(a).Value)
				End If
			Next a

			txtMfr.Text = ""
			txtCatalogNo.Text = ""
			txtDescription.Text = ""
			txtUnit.Text = ""
			txtMatCost.Text = ""
			txtLabRate.Text = ""
			txtTax.Text = ""
			Text1.Text = datasrcstr(8)
			If Not IsDBNull(rsest.Fields(14).Value) Then
				Text2.Text = CStr(rsest.Fields(14).Value)
			Else
				Text2.Text = ""
			End If
			If Not IsDBNull(rsest.Fields(17).Value) Then
				TextBox1.Text = CStr(rsest.Fields(17).Value)
			Else
				TextBox1.Text = ""
			End If
			SectionName.Text = datasrcstr(9)
			txtMarkUp.Text = ""
			TextBox2.Text = ""
			TextBox2.Visible = False
			Label22.Visible = False

		End If
		'-----------------------------------------------
		If CStr(Microsoft.VisualBasic.Left(CStr(nodeselected1.Tag), 8)) = "category" Then
			' After findcat, the values in strc and strx fill Text1 and SectionName for the
			' category.
			get_node_key(CStr(nodeselected1.Tag))
			findcat()

			txtMfr.Text = ""
			txtCatalogNo.Text = ""
			txtDescription.Text = ""
			txtUnit.Text = ""
			txtMatCost.Text = ""
			txtLabRate.Text = ""
			txtTax.Text = ""
			Text1.Text = strc
			Text2.Text = ""
			TextBox1.Text = ""
			SectionName.Text = strx
			txtMarkUp.Text = ""
			TextBox2.Visible = False
			Label22.Visible = False
			TextBox2.Text = ""
		End If
		'-------------------------------------------------------------
		close_rsest()

		TreeView3.Focus()

		' Setting the selection again after the focus change lets EnsureVisible scroll the new
		' node into view.
		TreeView3.SelectedNode = ndNext
		TreeView3.SelectedNode.EnsureVisible()

		Exit Sub
' Any runtime error ends the delete with a message giving its description and number.
L4:
		MsgBox("The Following Error Occured While Processing Requested Operation " & vbCr _
			  & Err.Description & "  " & Err.Number)
	End Sub
	Public Sub mnuAddSubSection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddSubSection.Click, AddSubSectionToolStripMenuItem.Click
		AddSubSection()
	End Sub
	Public Sub mnuDeleteHighlight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDeleteHighlight.Click, DeleteHighlightedItemToolStripMenuItem.Click
		delete_sub()
	End Sub
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		' Closing returns the user to the main ZalveNex form.
		Me.Close()
		ZalveNex.Show()
	End Sub
	''' <summary>
	''' Saves a new section row from Text1 and SectionName, with 1 in field 0 and "item" in field 3.
	''' It then rebuilds the tree by running the load again, which asks for the datasource file
	''' again. An empty name returns early with focus on SectionName and skips the reload.
	''' </summary>
	Private Sub OK_sub()

		If SectionName.Text = CStr(vbNullString) Then
			MsgBox("Required Field. Enter Name Or Select 'Cancel' from menu")
			SectionName.Focus()

			Exit Sub
		Else

			open_rsest()
			rsest.AddNew()
			rsest.Fields(8).Value = Text1.Text
			rsest.Fields(9).Value = SectionName.Text
			rsest.Fields(0).Value = 1
			rsest.Fields(3).Value = "item"
			rsest.Update()
			close_rsest()


			Frame2(1).Text = "Details"
			TreeView3.Visible = True

			txtUnit.Enabled = True
			txtMatCost.Enabled = True
			txtLabRate.Enabled = True
			txtTax.Enabled = True
			txtMarkUp.Enabled = True
			txtMfr.Enabled = True
			txtCatalogNo.Enabled = True

			' Same markup preview rule as in delete_sub.
			If Not (txtMarkUp.Text = CStr(0) Or txtMarkUp.Text = CStr(vbNullString)) Then
				If Not (txtMatCost.Text = CStr(0) Or txtMatCost.Text = CStr(vbNullString)) Then
					TextBox2.Visible = True
					Label22.Visible = True
					TextBox2.Text = CStr((CDbl(txtMatCost.Text)) + ((CDbl(txtMatCost.Text()) * (CDbl(txtMarkUp.Text) / 100))))
				End If
			Else
				TextBox2.Text = ""
				TextBox2.Visible = False
				Label22.Visible = False
			End If

			Text1.ReadOnly = True
			SectionName.ReadOnly = True
		End If
		TreeView3.Nodes.Clear()
		TreeView3_Load(Me, New System.EventArgs())
	End Sub
	''' <summary>
	''' Resets the stored tree font to MS Sans Serif at size 8 and applies it at once. The dynamic
	''' cursor with optimistic locking lets the current row of the fonts table be updated in place.
	''' </summary>
	Public Sub mnuLargeFnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLargeFnt.Click
		stra = app_path
		On Error Resume Next

		'open fonts table (sosdft.mdb) and save the font and size variables
		openstring = "data Source=" & app_path & "sosdft.mdb"
		dftprovstring = "provider=microsoft.jet.oledb.4.0;"

		dftdbconn.Open(dftprovstring & openstring)

		' Same install check as in the load: the message is followed by End, which stops the
		' program.
		If Err.Number = -2147467259 Then
			MsgBox("Unable To Find Installed Files!" & vbNewLine & vbNewLine & "Please Reinstall ZalveNex" & vbNewLine & vbNewLine & "Be Sure To Install To The Default Directory")
			Err.Clear()
			End
		End If

		dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
		dftrs.Fields(0).Value = "MS Sans Serif"
		dftrs.Fields(1).Value = 8
		dftrs.Update()

		dftrs.Close()
		dftdbconn.Close()

		'changes font and size
		TreeView3.Font = VB6.FontChangeName(TreeView3.Font, "MS Sans Serif")
		TreeView3.Font = VB6.FontChangeSize(TreeView3.Font, 8)

	End Sub
	''' <summary>
	''' Running the load again asks for a datasource file and rebuilds the tree from it.
	''' </summary>
	Public Sub mnuLoadDS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLoadDS.Click
		TreeView3.Nodes.Clear()
		TreeView3_Load(Me, New System.EventArgs())
	End Sub
	''' <summary>
	''' Opening the Help menu runs the same code as clicking it.
	''' </summary>
	Public Sub mnuHelp_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Popup
		mnuHelp_Click(eventSender, eventArgs)
	End Sub
	Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
		stra = "Datasources.RTF"
		HelpForm.Show()
	End Sub
	''' <summary>
	''' Opening the Markup menu forwards to its click handler.
	''' </summary>
	Public Sub mnuMarkup_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMarkup.Popup
		mnuMarkup_Click(eventSender, eventArgs)
	End Sub
End Class
