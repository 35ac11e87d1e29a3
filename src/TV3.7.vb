' Edits the record for the selected tree node through a row of text boxes, and adds new section
' and item records with matching tree nodes. Entering a box calls TreeView3_DoubleClick if the box
' is read-only, then highlights the box. Key presses filter numeric input, and the Enter key moves
' focus along the chain Unit, MatCost, LabRate, Tax, MarkUp, Mfr, CatalogNo. Leaving a box calls
' findmatch with the selected node's tag, writes the text into one field of rsest, calls Update
' and then close_rsest. AddCat appends a record numbered past the current maximums and loads it
' into the boxes.
Partial Public Class TV3
	Inherits System.Windows.Forms.Form

	Private Sub txtDescription_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription.Leave
		' The placeholder TDTEXT counts as no edit, so only the highlight is cleared and nothing
		' is written.
		If txtDescription.Text = TDTEXT Then
			txtDescription.BackColor = System.Drawing.SystemColors.Window
			Exit Sub
		End If
		If TreeView3.SelectedNode Is Nothing Then Exit Sub
		' A blank description is not allowed: the placeholder is put back and focus stays in the
		' box.
		If txtDescription.Text = "" Then
			txtDescription.Text = TDTEXT
			txtDescription.Focus()
			Exit Sub
		End If
		' Nodes tagged "space" or "mdb" cannot be renamed, so their text reverts to the
		' placeholder.
		If nodeselected1.Tag = "space" Then
			txtDescription.Text = TDTEXT
			Exit Sub
		End If
		If nodeselected1.Tag = "mdb" Then
			txtDescription.Text = TDTEXT
			Exit Sub
		End If
		' The node is renamed inside BeginEdit/EndEdit, and the new text is then passed to tv_ale.
		nodeselected1.BeginEdit()
		nodeselected1.Text = txtDescription.Text
		nodeselected1.EndEdit(True)
		tv_ale(txtDescription.Text)
		txtDescription.BackColor = System.Drawing.SystemColors.Window
	End Sub


	Private Sub txtLabrate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLabRate.Enter
		' A read-only box is first unlocked through the tree's double-click handler, so clicking
		' into a box can start editing the selected item.
		If txtLabRate.ReadOnly = True Then TreeView3_DoubleClick(Me, New System.EventArgs())
		txtLabRate.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
		intx = Len(txtLabRate.Text)
		' Sets the selection length to the text length so the current value comes up selected.
		txtLabRate.SelectionLength = intx
	End Sub


	Private Sub txtLabrate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLabRate.KeyPress
		Dim decimalmark As String
		Dim T As Object
		' The separator comes from the current culture, so a comma is accepted where the culture
		' uses one.
		T = System.Globalization.CultureInfo.CurrentCulture.NumberFormat
		decimalmark = T.NumberDecimalSeparator
		Dim strA As String = CStr(eventArgs.KeyChar)
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		' A second decimal separator is rejected unless the whole text is selected and about to be
		' replaced. For example, with "12.5" and nothing selected, typing "." beeps three times
		' and is dropped, but with all four characters selected it goes through.
		If strA = decimalmark AndAlso txtLabRate.Text.Length <> txtLabRate.SelectedText.Length AndAlso InStr(txtLabRate.Text, decimalmark) Then
			KeyAscii = 0
			Beep()
			Beep()
			Beep()
		Else
			' Allowed keys are Enter (13), Backspace (8), Esc (27), the separator, minus (45) and
			' single digits. Anything else is zeroed with one beep.
			If (KeyAscii <> 13 And KeyAscii <> 8 And KeyAscii <> 27) AndAlso strA <> decimalmark AndAlso KeyAscii <> 45 AndAlso (Not IsNumeric(Chr(KeyAscii))) Then 'only allow numbers and one decimal point
				KeyAscii = 0
				Beep()
			End If
			' Enter moves on to the next box in the chain, and any other key keeps focus here.
			Select Case KeyAscii
				Case 13
					txtTax.Focus()
				Case Else
					txtLabRate.Focus()
			End Select
		End If
		' Any key zeroed above is marked handled, so the text box never receives it.
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtLabrate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLabRate.Leave
		' An empty box exits before any write, so clearing the text leaves the stored value
		' unchanged and the highlight stays on.
		If txtLabRate.Text = "" Then
			Exit Sub
		End If
		If TreeView3.SelectedNode Is Nothing Then Exit Sub
		findmatch(CStr(TreeView3.SelectedNode.Tag))
		' Field 6 holds the labour rate. Each Leave handler writes its own field: 1 Mfr, 4 Unit, 5
		' MatCost, 6 LabRate, 7 Tax and 12 MarkUp.
		rsest.Fields(6).Value = txtLabRate.Text
		rsest.Update()
		close_rsest()
		txtLabRate.BackColor = System.Drawing.SystemColors.Window

	End Sub


	Private Sub txtMarkUp_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMarkUp.Enter
		If txtMarkUp.ReadOnly = True Then TreeView3_DoubleClick(Me, New System.EventArgs())
		txtMarkUp.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
		intx = Len(txtMarkUp.Text)
		txtMarkUp.SelectionLength = intx
	End Sub


	Private Sub txtMarkUp_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMarkUp.KeyPress
		Dim decimalmark As String
		Dim T As Object
		T = System.Globalization.CultureInfo.CurrentCulture.NumberFormat
		decimalmark = T.NumberDecimalSeparator
		Dim strA As String = CStr(eventArgs.KeyChar)
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		If strA = decimalmark AndAlso txtMarkUp.Text.Length <> txtMarkUp.SelectedText.Length AndAlso InStr(txtMarkUp.Text, decimalmark) Then
			KeyAscii = 0
			Beep()
			Beep()
			Beep()
		Else
			If (KeyAscii <> 13 And KeyAscii <> 8 And KeyAscii <> 27) AndAlso strA <> decimalmark AndAlso KeyAscii <> 45 AndAlso (Not IsNumeric(Chr(KeyAscii))) Then 'only allow numbers and one decimal point
				KeyAscii = 0
				Beep()
			End If
			Select Case KeyAscii
				Case 13
					txtMfr.Focus()
				Case Else
					txtMarkUp.Focus()
			End Select
		End If
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub


	Private Sub txtMarkUp_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMarkUp.Leave
		' Unlike the other Leave handlers, this one clears the highlight before the empty check,
		' so an empty box still loses its colour.
		txtMarkUp.BackColor = System.Drawing.SystemColors.Window
		If txtMarkUp.Text = "" Then
			Exit Sub
		End If

		If TreeView3.SelectedNode Is Nothing Then Exit Sub
		findmatch(CStr(TreeView3.SelectedNode.Tag))
		rsest.Fields(12).Value = txtMarkUp.Text
		rsest.Update()
		close_rsest()
	End Sub


	Private Sub txtMatcost_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMatCost.Enter
		If txtMatCost.ReadOnly = True Then TreeView3_DoubleClick(Me, New System.EventArgs())
		txtMatCost.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
		intx = Len(txtMatCost.Text)
		txtMatCost.SelectionLength = intx
	End Sub


	Private Sub txtMatcost_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMatCost.KeyPress
		Dim decimalmark As String
		Dim T As Object
		T = System.Globalization.CultureInfo.CurrentCulture.NumberFormat
		decimalmark = T.NumberDecimalSeparator

		Dim strA As String = CStr(eventArgs.KeyChar)
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' If a run-time error occurs during filtering, control jumps to novalue. There the box is
		' reloaded from field 5, or blanked if that field is null, and rsest is closed.
		On Error GoTo novalue
		If strA = decimalmark AndAlso txtMatCost.Text.Length <> txtMatCost.SelectedText.Length AndAlso InStr(txtMatCost.Text, decimalmark) Then
			KeyAscii = 0
			Beep()
			Beep()
			Beep()
			' Jumps straight to the common exit so the rejected key is still marked handled.
			GoTo EventExitSub
		Else
			If (KeyAscii <> 13 And KeyAscii <> 8 And KeyAscii <> 27) AndAlso strA <> decimalmark AndAlso KeyAscii <> 45 AndAlso (Not IsNumeric(Chr(KeyAscii))) Then 'only allow numbers and one decimal point
				KeyAscii = 0
				Beep()
			End If
			Select Case KeyAscii
				Case 13
					txtLabRate.Focus()
				Case Else
					txtMatCost.Focus()
			End Select
		End If
		GoTo EventExitSub
novalue:
		If Not IsDBNull(rsest.Fields(5).Value) Then
			txtMatCost.Text = CStr(rsest.Fields(5).Value)
		Else
			txtMatCost.Text = ""
		End If
		rsest.Close()
EventExitSub:
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtMatcost_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMatCost.Leave
		If TreeView3.SelectedNode Is Nothing Then Exit Sub
		If txtMatCost.Text = "" Then
			Exit Sub
		End If
		findmatch(CStr(TreeView3.SelectedNode.Tag))
		' The text is also kept in strd before the write.
		strd = txtMatCost.Text
		rsest.Fields(5).Value = txtMatCost.Text
		rsest.Update()
		close_rsest()
		txtMatCost.BackColor = System.Drawing.SystemColors.Window
	End Sub

	Private Sub txtMfr_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMfr.Enter
		If txtMfr.ReadOnly = True Then TreeView3_DoubleClick(Me, New System.EventArgs())
		txtMfr.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
		intx = Len(txtMfr.Text)
		txtMfr.SelectionLength = intx
	End Sub


	Private Sub txtMfr_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMfr.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Free-text box: no filtering, and Enter only moves focus to txtCatalogNo. KeyAscii stays
		' nonzero for ordinary keys, so they reach the box.
		intx = Len(txtMfr.Text)
		Select Case KeyAscii
			Case 13
				txtCatalogNo.Focus()
			Case Else
				txtMfr.Focus()
		End Select

		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtMfr_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMfr.Leave
		If txtMfr.Text = "" Then
			Exit Sub
		End If
		If TreeView3.SelectedNode Is Nothing Then Exit Sub
		findmatch(CStr(TreeView3.SelectedNode.Tag))
		rsest.Fields(1).Value = txtMfr.Text
		rsest.Update()
		close_rsest()
		txtMfr.BackColor = System.Drawing.SystemColors.Window
	End Sub


	Private Sub txtTax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTax.Enter
		If txtTax.ReadOnly = True Then TreeView3_DoubleClick(Me, New System.EventArgs())
		txtTax.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
		intx = Len(txtTax.Text)
		txtTax.SelectionLength = intx
	End Sub


	Private Sub txtTax_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTax.KeyPress
		Dim decimalmark As String
		Dim T As Object
		T = System.Globalization.CultureInfo.CurrentCulture.NumberFormat
		decimalmark = T.NumberDecimalSeparator

		Dim strA As String = CStr(eventArgs.KeyChar)
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		If strA = decimalmark AndAlso txtTax.Text.Length <> txtTax.SelectedText.Length AndAlso InStr(txtTax.Text, decimalmark) Then
			KeyAscii = 0
			Beep()
			Beep()
			Beep()
		Else
			If (KeyAscii <> 13 And KeyAscii <> 8 And KeyAscii <> 27) AndAlso strA <> decimalmark AndAlso KeyAscii <> 45 AndAlso (Not IsNumeric(Chr(KeyAscii))) Then 'only allow numbers and one decimal point
				KeyAscii = 0
				Beep()
			End If
			' Only Enter has a case here, so other keys leave focus unchanged.
			Select Case KeyAscii
				Case 13
					txtMarkUp.Focus()
			End Select
		End If
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtTax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTax.Leave
		If txtTax.Text = "" Then
			Exit Sub
		End If
		If TreeView3.SelectedNode Is Nothing Then Exit Sub
		findmatch(CStr(TreeView3.SelectedNode.Tag))
		rsest.Fields(7).Value = txtTax.Text
		rsest.Update()
		close_rsest()
		txtTax.BackColor = System.Drawing.SystemColors.Window
	End Sub


	Private Sub txtUnit_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUnit.Enter
		If txtUnit.ReadOnly = True Then TreeView3_DoubleClick(Me, New System.EventArgs())
		txtUnit.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
		intx = Len(txtUnit.Text)
		txtUnit.SelectionLength = intx
	End Sub


	Private Sub txtUnit_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtUnit.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Free-text box: Enter moves focus to txtMatCost, and no key is filtered.
		intx = Len(txtUnit.Text)
		Select Case KeyAscii
			Case 13
				txtMatCost.Focus()
			Case Else
				txtUnit.Focus()
		End Select

		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txtUnit_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUnit.Leave
		If txtUnit.Text = "" Then
			Exit Sub
		End If
		If TreeView3.SelectedNode Is Nothing Then Exit Sub
		findmatch(CStr(TreeView3.SelectedNode.Tag))
		rsest.Fields(4).Value = txtUnit.Text
		rsest.Update()
		close_rsest()
		txtUnit.BackColor = System.Drawing.SystemColors.Window
	End Sub

	''' <summary>
	''' Appends a record whose item number and section number are one past the largest found, then
	''' adds a new category node under the root's first node with one item node beneath it. The
	''' adding flag stays True until the method finishes.
	''' </summary>
	Private Sub AddCat()
		adding = True
		Dim sectionnumb As Short = 0
		open_rsest()
		a = rsest.RecordCount
		lasttag = 0
		' An empty recordset skips the scan, so the first record gets item number 1 and section 1.
		If Not rsest.BOF Then
			rsest.MoveLast() 'need to have somthing in rs move pointer to last
			lasttag = CStr(rsest.Fields(0).Value) 'set lasttag to itemnumber in last record 
			sectionnumb = CShort(rsest.Fields(8).Value)
			rsest.MoveFirst()
			' The scan covers every record because the last record is not necessarily the largest.
			' For example, with item numbers 5, 41 and 12 and sections 3, 1 and 2, the result is
			' lasttag 41 and sectionnumb 3.
			While Not rsest.EOF 'had pointer go to first record NOT EOF 
				Dim x As Integer = CInt(rsest.Fields(0).Value)
				Dim c As Integer = CInt(rsest.Fields(8).Value)
				If x > lasttag Then lasttag = CStr(x) 'go to next record and if itemnumber is greater then set new lasttag
				If c > sectionnumb Then sectionnumb = CShort(c)
				rsest.MoveNext()
			End While
		End If
		rsest.AddNew()
		rsest.Fields(0).Value = CDbl(lasttag) + 1
		' "item" & + 1 concatenates the unary +1, so the description is always "item1". The node
		' text below is likewise always "Item1".
		rsest.Fields(3).Value = "item" & + 1
		rsest.Fields(8).Value = sectionnumb + 1
		' With sectionnumb 3, the new section is 4 and named "Section/Category4".
		rsest.Fields(9).Value = "Section/Category" & sectionnumb + 1
		rsest.Update()
		intx = rsest.RecordCount
		Label6.Text = CStr(intx) + " Items In DataSource"

		stra = CStr(rsest.Fields(9).Value)
		nodex1 = TreeView3.Nodes(0).Nodes.Add(stra)
		stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value
		' Category tags take the form "category~<section>_<name>", for example
		' "category~4_Section/Category4".
		nodex1.Tag = "category~" & stra
		NewNode = nodex1.Nodes.Add("Item" & +1)
		str3 = CStr(rsest.Fields(3).Value)
		' Part tags join section, item number, description and section name with underscores, then
		' add twelve underscores. With item 42 the tag is
		' "part~4_42_item1_Section/Category4____________".
		stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & rsest.Fields(3).Value & "_" & rsest.Fields(9).Value & "______" & "______"
		NewNode.Tag = "part~" & stra

		nodex1 = NewNode
		nodeselected1 = NewNode
		TreeView3.SelectedNode = nodex1
		' The tag set just above starts with "part", so this branch loads the new record into the
		' boxes.
		If Microsoft.VisualBasic.Left(nodeselected1.Tag, 4) = "part" Then
			findmatch(CStr(nodex1.Tag))
			' Null fields become "0", so a fresh record shows 0 in its cost, rate, tax and markup
			' boxes.
			ReDim datasrcstr(rsest.Fields.Count)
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
			SectionName.Text = datasrcstr(9)
			txtMarkUp.Text = datasrcstr(12)
			Text2.Text = datasrcstr(14)
			' The marked-up price is cost plus cost times markup over 100. For example, cost 10
			' and markup 25 give 12.5. When the markup is set but the cost is blank or 0, TextBox2
			' is left as it was.
			If txtMarkUp.Text <> "" And txtMarkUp.Text <> "0" Then
				If txtMatCost.Text <> "" And txtMatCost.Text <> "0" Then
					TextBox2.Visible = True
					Label22.Visible = True
					TextBox2.Text = CStr(CDbl(txtMatCost.Text) + CDbl(txtMatCost.Text) * (CDbl(txtMarkUp.Text) / 100))
				End If
			Else
				TextBox2.Text = ""
				TextBox2.Visible = False
				Label22.Visible = False
			End If
			close_rsest()
		End If
		adding = False
		' Scrolls the tree so the newly added item node is in view.
		TreeView3.SelectedNode.EnsureVisible()

	End Sub


End Class
