Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Partial Friend Class AsemblyEditForm
	Inherits System.Windows.Forms.Form
	Public ToolTip1 As System.Windows.Forms.ToolTip
	
	''' <summary>
	''' This is the CB_SHOWDROPDOWN combo box message.
	''' </summary>
	Private Const cb_showdropdown As Integer = &H14F
	

	Public WithEvents AssemblyDescription As System.Windows.Forms.TextBox
	Public WithEvents TotalLabor As System.Windows.Forms.TextBox
	Public WithEvents MaterialsSelectionButton As System.Windows.Forms.Button
	Public WithEvents Notes As System.Windows.Forms.TextBox
	Public WithEvents CellEditor As System.Windows.Forms.TextBox
	Public WithEvents AssemblyName As System.Windows.Forms.ComboBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' True while Delete Assembly empties the form, so the combo box changes it makes load nothing.
	''' </summary>
	Dim _reset_ As Boolean
	
	Private Sub EditInsert1_Click()
		Dim flexrow As Short
		Dim NewAssemblyDetail As Short
		Dim maxline As Short
		
		
		flexrow = MSHFlexGrid2.RowSel
		maxline = MSHFlexGrid2.Rows - 1
		NewAssemblyDetail = MSHFlexGrid2.Row
		
		If flexrow = maxline Then
			NewAssemblyDetail = maxline
			MSHFlexGrid2.AddItem(CStr(NewAssemblyDetail))
			open_AssemblyDetail()
			edrs.AddNew()
			edrs.Fields(0).Value = maxline
			edrs.Fields(6).Value = 0
			edrs.Fields(7).Value = 0
			edrs.Fields(8).Value = 0
			edrs.Fields(9).Value = 0
			edrs.Fields(10).Value = 0
			edrs.Fields(11).Value = 0
			edrs.Fields(17).Value = jobidnumber
			edrs.Update()
			
			close_AssemblyDetail()
			
		ElseIf flexrow >= 1 Then 
			
			findrecord()
			edrs.MoveFirst()
			
			While (Not edrs.EOF)
				
				If edrs.Fields(0).Value = flexrow Then
					' The outer loop stops at the record whose first field equals flexrow, then
					' steps back one. From there to the end, every record in the order findrecord
					' returns has its first field raised by one. For example, with flexrow 3 and
					' numbers 1,2,3,4, they become 1,3,4,5, and the new record below takes 2.
					edrs.MovePrevious()
					While (Not edrs.EOF)
						Dim recnumber As Short
						recnumber = CShort(edrs.Fields(0).Value)
						edrs.Fields(0).Value = (recnumber + 1)
						recnumber = recnumber + 1
						edrs.MoveNext()
					End While
					
					' The inner loop leaves the recordset at EOF. Stepping back here lets the
					' MoveNext below return it to EOF, which ends the outer loop after a single
					' renumbering pass.
					edrs.MovePrevious()
				End If
				
				edrs.MoveNext()
				
			End While
			close_AssemblyDetail()
			open_AssemblyDetail()
			edrs.AddNew()
			edrs.Fields(0).Value = flexrow - 1
			edrs.Fields(6).Value = 0
			edrs.Fields(7).Value = 0
			edrs.Fields(8).Value = 0
			edrs.Fields(9).Value = 0
			edrs.Fields(10).Value = 0
			edrs.Fields(11).Value = 0
			edrs.Fields(17).Value = jobidnumber
			edrs.Update()
			
			close_AssemblyDetail()
		End If
		' The grid is rebuilt from the database after every insert, so row numbers always match
		' the stored records.
		MSHFlexGrid2.Cols = 10
		MSHFlexGrid2.Rows = 2
		MSHFlexGrid2.FixedRows = 1
		If asm_hrlyrate = True Then
			' The leading "|" leaves column 0 untitled. "<" and ">" set left and right alignment.
			' Column 5 is titled by the asm_hrlyrate mode.
			stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
			MSHFlexGrid2.FormatString = stra
		Else
			stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax"
			MSHFlexGrid2.FormatString = stra
		End If
		
		set_cols()
		open_AssemblyDetail()
		edrs.MoveFirst()
		
		' Data starts at grid row 2. Rows = 2 leaves row 1 empty under the header, and each
		' AddItem appends the row that inta then indexes.
		inta = 2 'MSHFlexgrid 
		
		While (Not edrs.EOF)
			
			MSHFlexGrid2.AddItem(CStr(inta - 1))
			' This overwrites the AddItem label in column 0 with the stored line number.
			MSHFlexGrid2.set_TextMatrix(inta, 0, CStr(edrs.Fields(0).Value))
			
			If IsDBNull(edrs.Fields(3).Value) = False Then
				MSHFlexGrid2.set_TextMatrix(inta, 1, CStr(edrs.Fields(3).Value))
			End If
			
			If IsDBNull(edrs.Fields(4).Value) = True Then
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 2, CStr(edrs.Fields(4).Value))
			End If
			
			If IsDBNull(edrs.Fields(5).Value) = True Then
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 3, CStr(edrs.Fields(5).Value))
			End If
			
			' A null numeric field shows as 0, and a null in the last column shows as a blank.
			' Null text columns (1 to 3) stay empty.
			If IsDBNull(edrs.Fields(6).Value) = True Then
				MSHFlexGrid2.set_TextMatrix(inta, 4, CStr(0))
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 4, CStr(edrs.Fields(6).Value))
			End If
			
			If IsDBNull(edrs.Fields(7).Value) = True Then
				MSHFlexGrid2.set_TextMatrix(inta, 5, CStr(0))
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 5, CStr(edrs.Fields(7).Value))
			End If
			
			If IsDBNull(edrs.Fields(8).Value) = True Then
				MSHFlexGrid2.set_TextMatrix(inta, 6, CStr(0))
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 6, CStr(edrs.Fields(8).Value))
			End If
			
			If IsDBNull(edrs.Fields(9).Value) = True Then
				MSHFlexGrid2.set_TextMatrix(inta, 7, CStr(0))
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 7, CStr(edrs.Fields(9).Value))
			End If
			
			If IsDBNull(edrs.Fields(10).Value) = True Then
				MSHFlexGrid2.set_TextMatrix(inta, 8, CStr(0))
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 8, CStr(edrs.Fields(10).Value))
			End If
			
			If IsDBNull(edrs.Fields(11).Value) = True Then
				MSHFlexGrid2.set_TextMatrix(inta, 9, " ")
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 9, CStr(edrs.Fields(11).Value))
			End If
			inta = inta + 1
			edrs.MoveNext()
		End While
		
		close_AssemblyDetail()
		recaculate_flexgridTotals()
		
	End Sub
	
	Private Sub EditClear1_Click()
		Dim inti As Short
		Dim intj As Short
		Dim celrow As Short
		celrow = MSHFlexGrid2.Row
		' The cells are cleared only from the anchor cell down and right. If RowSel or ColSel is
		' before Row or Col, the loop runs zero times.
		For inti = celrow To MSHFlexGrid2.RowSel
			For intj = MSHFlexGrid2.Col To MSHFlexGrid2.ColSel
				MSHFlexGrid2.set_TextMatrix(inti, intj, "")
			Next intj
		Next inti
	End Sub
	
	
	Private Sub EditCopy1_Click()
		Dim cliptext As String
		' Clip returns the selection with tabs between columns and carriage returns between rows.
		cliptext = MSHFlexGrid2.Clip
		My.Computer.Clipboard.Clear()
		My.Computer.Clipboard.SetText(cliptext)
	End Sub
	
	
	Private Sub EditCut1_Click()
		Dim cliptext As String
		Dim inti As Short
		Dim intj As Short
		cliptext = MSHFlexGrid2.Clip
		My.Computer.Clipboard.Clear()
		My.Computer.Clipboard.SetText(cliptext)
		Dim celrow As Short
		celrow = MSHFlexGrid2.Row
		For inti = celrow To MSHFlexGrid2.RowSel
			Dim flexcol As Short
			flexcol = MSHFlexGrid2.Col
			For intj = flexcol To MSHFlexGrid2.ColSel
				MSHFlexGrid2.set_TextMatrix(inti, intj, "")
			Next intj
		Next inti
	End Sub
	
	
	Private Sub EditSelect1_Click()
		MSHFlexGrid2.Row = 1
		MSHFlexGrid2.Col = 1
		MSHFlexGrid2.RowSel = MSHFlexGrid2.Rows - 1
		MSHFlexGrid2.ColSel = MSHFlexGrid2.Cols - 1
	End Sub
	
	Private Sub Exit1_Click()
		EstmateTakeOffForm.Close()
	End Sub
	
	
	Private Sub MSHFlexGrid2_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.LeaveCell
		MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFC0)
		EditMenu.Enabled = False
	End Sub
	
	
	Private Sub MSHFlexGrid2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.Leave
		mnuReports.Enabled = False
		EditMenu.Enabled = False
	End Sub
	
	
	Private Sub MSHFlexGrid2_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_MouseUpEvent) Handles MSHFlexGrid2.MouseUpEvent
		' Clicking puts the cursor on a cell again, so the menus that leaving a cell or the grid
		' turned off apply once more, while an assembly is chosen.
		If AssemblyDescription.Enabled Then
			EditMenu.Enabled = True
			mnuReports.Enabled = True
		End If
	End Sub
	
	''' <summary>
	''' Reports > Assembly Report: the country's assembly report window, on the assembly in this
	''' window (its AssemblyInfo row and AssemblyDetail lines).
	''' </summary>
	Private Sub PrintAssembly_Click() Handles mnuAssemblyReport.Click
		If CountryCode = "AU" Then
			Form7.ShowAssembly(IdNumber)
		ElseIf CountryCode = "ZA" Then
			Form7ZA.ShowAssembly(IdNumber)
		ElseIf CountryCode = "USA" Then
			Form7.ShowAssembly(IdNumber)
		ElseIf CountryCode = "UK" Then
			Form7UK.ShowAssembly(IdNumber)
		End If
	End Sub
	
	
	Private Sub Notes_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Notes.Enter
		Notes.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
		intx = Len(Notes.Text)
		Notes.SelectionStart = CInt(intx)
	End Sub
	
	Private Sub Notes_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Notes.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' A first Enter on non-blank notes becomes a line feed and sets crFlag. Only a second
		' Enter in a row reaches the save below. Enter on blank notes skips the line feed and just
		' moves focus on.
		If KeyAscii = 13 And crFlag = False And Trim(Notes.Text) <> "" Then
			KeyAscii = 10
			crFlag = True
		Else
			intx = Len(Notes.Text)
			' This caps the notes at 255 characters. Text is cut to 254 so the key being typed
			' still fits. For Enter it is cut to 255, because Enter saves rather than adding a
			' character.
			If intx >= 255 Then
				stra = VB.Left(Notes.Text, 254)
				If KeyAscii = 13 Then
					stra = VB.Left(Notes.Text, 255)
				End If
				Notes.Text = stra
				Beep()
				Beep()
				stra = ""
				intx = Len(Notes.Text)
				Notes.SelectionStart = CInt(intx)
			End If
			
			Select Case KeyAscii
				Case 13
					If Notes.Text <> "" Then
						findrecordEI()
						eirs.Fields(7).Value = Notes.Text
						eirs.Update()
						eirs.Close()
						eirsdbconn.Close()
					End If
					MaterialsSelectionButton.Focus()
			End Select
			crFlag = False
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub Notes_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Notes.Leave
		Notes.BackColor = System.Drawing.SystemColors.Window
		
		' Empty notes are never written, so clearing the box leaves the stored notes unchanged.
		If Notes.Text <> "" Then
			findrecordEI()
			eirs.Fields(7).Value = Notes.Text
			eirs.Update()
			eirs.Close()
			eirsdbconn.Close()
		End If
		
	End Sub
	
	Public Sub open_EstimateDetail()
		' The connection opens only when closed (State 0). An open recordset (State 1) is closed
		' first, so reopening it does not fail.
		If eddbconn.State = 0 Then
			eddbconn.Open((dftprovstring & dftopenstring))
		End If

		If edrs.State = 1 Then

			edrs.Close()

		End If

		Dim rsql As String
		rsql = "select * from [EstimateDetail] where [job id] = " & jobidnumber & " Order By Tag"
		edrs.Open(rsql, eddbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
	End Sub

	Public Sub close_EstimateDetail()
		If edrs.State = 1 Then
			edrs.Close()
		End If
		If eddbconn.State = 1 Then
			eddbconn.Close()
		End If

	End Sub
	
	Private Sub TotalLabor_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TotalLabor.MouseMove
		' This maps .NET values to VB6 style ones. MouseButtons.Left (&H100000) gives 1, and
		' Keys.Shift (&H10000) gives 1.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
		Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
		
		
		
		
		If asm_hrlyrate = False Then
			ToolTip1.SetToolTip(TotalLabor, Total_Labor & " labor/units")
		Else
			ToolTip1.SetToolTip(TotalLabor, "Labor Total")
		End If
	End Sub
	
	
	Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
		
		' This selects data columns 1 to 9 of the current row. It sets cutvar before EditDelete
		' removes the row.
		MSHFlexGrid2.RowSel = MSHFlexGrid2.Row
		MSHFlexGrid2.Col = 1
		MSHFlexGrid2.ColSel = 9
		cutvar = True
		Dim cliptext As String
		cliptext = MSHFlexGrid2.Clip
		My.Computer.Clipboard.Clear()
		My.Computer.Clipboard.SetText(cliptext)

		EditDelete_Click(EditDelete, New System.EventArgs())
		EditPaste.Enabled = True
		ToolStripMenuItem3.Enabled = True

	End Sub


	Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
		
		MSHFlexGrid2.RowSel = MSHFlexGrid2.Row
		MSHFlexGrid2.Col = 1
		MSHFlexGrid2.ColSel = 9
		Dim cliptext As String
		cliptext = MSHFlexGrid2.Clip
		My.Computer.Clipboard.Clear()
		My.Computer.Clipboard.SetText(cliptext)
		EditPaste.Enabled = True
		ToolStripMenuItem3.Enabled = True

	End Sub
	
	Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
		
		EditPaste_Click(EditPaste, New System.EventArgs())
		
	End Sub
	
	
	Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click, EditSelect.Click
		
		MSHFlexGrid2.Row = 1
		MSHFlexGrid2.Col = 1
		MSHFlexGrid2.RowSel = MSHFlexGrid2.Rows - 1
		MSHFlexGrid2.ColSel = MSHFlexGrid2.Cols - 1
		
	End Sub

	Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
		
		EditInsert_Click(EditInsert, New System.EventArgs())
		
	End Sub
	
	
	Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
		
		EditDelete_Click(EditDelete, New System.EventArgs())
		
	End Sub
	
	Private Sub MaterialsSelectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaterialsSelectionToolStripMenuItem.Click, MaterialsSelectionButton.Click
		' A new selector is shown only when ms_open is False. Any later click just makes the
		' already open one visible and brings it forward.
		If ms_open = False Then
			If TV2Assembly2.Visible = True Then close_matsel()
			If db_open = True Then
				TV2Assembly2.Close()
				db_open = False
			End If
			ms_open = True
			ReturnForm = Me
			TV2Assembly2.Show()
		End If

		TV2Assembly2.Visible = True
		TV2Assembly2.BringToFront()

	End Sub
	
	
	Private Sub AssemblyName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssemblyName.SelectedIndexChanged
		' This runs the same handling as leaving the combo box, then allows deleting the chosen
		' assembly.
		AssemblyName_Leave(Me, New System.EventArgs())
		ToolStripMenuItem7.Enabled = True
	End Sub
	
	Private Sub AsemblyEditForm_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeBegin
		sizee = Me.Size
	End Sub
	
	Private Sub AsemblyEditForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
		' This restores the size captured at ResizeBegin, so a resize by the user never sticks.
		Me.Size = sizee
	End Sub
	
	Private Sub MSHFlexGrid2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MSHFlexGrid2.Scroll
		' The cell editor is hidden on scroll so it does not stay in place over the rows that
		' moved.
		If CellEditor.Visible = True Then
			hidecelleditor(False)
		End If
	End Sub
	
	Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
		If AssemblyName.Text = "" Then Exit Sub
		_reset_ = True
		strc = AssemblyName.Text
		strb = MsgBox("Delete Record " & vbCrLf & vbCrLf & strc & vbCrLf & vbCrLf & "Are You Sure?", MsgBoxStyle.YesNo, "Northwind Apps")
		If strb = MsgBoxResult.No Then
			_reset_ = False
			Exit Sub
		End If

		Me.Cursor = Cursors.WaitCursor
		
		' The name is taken before the item is removed from the list.
		stra = AssemblyName.Text
		AssemblyName.Items.Remove(AssemblyName.SelectedItem)
		findID()
		findrecordEI()
		eirs.Delete()
		eirs.Update()
		eirs.Close()
		eirsdbconn.Close()
		open_AssemblyDetail()
		Do Until edrs.EOF
			edrs.Delete()
			edrs.MoveNext()
		Loop
		close_AssemblyDetail()
		AssemblyName.Text = ""
		pricing = "resale"
		FlexGridFrame.ForeColor = System.Drawing.Color.Black
		FlexGridFrame.Text = "DataSource = -> " & datapath
		AssemblyDescription.Enabled = False
		Notes.Enabled = False
		MaterialsSelectionButton.Enabled = False
		mnuUpdate.Enabled = False
		EditMenu.Enabled = False
		mnuReports.Enabled = False
		EditPaste.Enabled = False
		ToolStripMenuItem3.Enabled = False
		AssemblyName.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
		AssemblyName.Text = ""
		pricing = "resale"
		FlexGridFrame.ForeColor = System.Drawing.Color.Black
		FlexGridFrame.Text = "DataSource = -> " & datapath
		AssemblyDescription.Enabled = False
		AssemblyDescription.Text = ""
		Notes.Text = ""
		Notes.Enabled = False
		MaterialsSelectionButton.Enabled = False
		MSHFlexGrid2.Clear()
		Label6.Text = ""
		ToolStripMenuItem7.Enabled = False
		' This sends CB_SHOWDROPDOWN with a nonzero wParam, which opens the list so another
		' assembly can be picked.
		SendMessageStr(AssemblyName.Handle.ToInt32, cb_showdropdown, -1, CStr(0))
		
		_reset_ = False
		Me.Cursor = Cursors.Default
		
	End Sub
	''' <summary>
	''' Opens edrs, through eddbconn, on the lines of the assembly being edited: the AssemblyDetail
	''' rows whose [job id] is IdNumber, ordered by Tag. The id goes in as a parameter.
	''' </summary>
	Sub open_AssemblyDetail()
		open_key(edrs, eddbconn, "select * from [AssemblyDetail] where [job id] = ? Order By Tag", CDbl(IdNumber))
	End Sub
	
	''' <summary>
	''' The detail records of this form are the assembly's lines, so findrecord leaves edrs open on
	''' them.
	''' </summary>
	Sub findrecord()
		open_AssemblyDetail()
	End Sub
	
	''' <summary>
	''' Opens eirs, through eirsdbconn, on the AssemblyInfo row of the assembly being edited (column 0
	''' holds its id, IdNumber). The callers read or write it, then close eirs and eirsdbconn.
	''' </summary>
	Sub findrecordEI()
		If eirsdbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
			eirsdbconn.Open(dftprovstring & dftopenstring)
		End If
		If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then eirs.Close()
		eirs.Open("select * from [AssemblyInfo]", eirsdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
		Do Until eirs.EOF
			If eirs.Fields(0).Value = IdNumber Then Exit Do
			eirs.MoveNext()
		Loop 
	End Sub
	
	''' <summary>
	''' Adds up grid columns 7, 8 and 9 (data rows 2 on) into TotalMaterials, TotalLabor and
	''' TotalTax, and all three into txtTotal. In time mode column 8 holds labor units: their sum is
	''' kept in Total_Labor (shown by the TotalLabor tooltip) and priced at asm_labor_rate.
	''' </summary>
	Sub recaculate_flexgridTotals()
		Dim totmat, totlab, tottax As Double
		Dim r As Integer
		For r = 2 To MSHFlexGrid2.Rows - 1
			If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 7)) Then totmat = totmat + CDbl(MSHFlexGrid2.get_TextMatrix(r, 7))
			If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 8)) Then totlab = totlab + CDbl(MSHFlexGrid2.get_TextMatrix(r, 8))
			If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 9)) Then tottax = tottax + CDbl(MSHFlexGrid2.get_TextMatrix(r, 9))
		Next r
		If asm_hrlyrate = False Then
			Total_Labor = CStr(totlab)
			totlab = totlab * Val(asm_labor_rate)
		End If
		TotalMaterials.Text = FormatCurrency(totmat, 2)
		TotalLabor.Text = FormatCurrency(totlab, 2)
		TotalTax.Text = FormatCurrency(tottax, 2)
		txtTotal.Text = FormatCurrency(totmat + totlab + tottax, 2)
	End Sub
	
	''' <summary>
	''' ColWidth values are in twips; the description column is the widest.
	''' </summary>
	Sub set_cols()
		MSHFlexGrid2.set_ColWidth(0, 600)
		MSHFlexGrid2.set_ColWidth(1, 750)
		MSHFlexGrid2.set_ColWidth(2, 3700)
		MSHFlexGrid2.set_ColWidth(3, 525)
		MSHFlexGrid2.set_ColWidth(4, 975)
		MSHFlexGrid2.set_ColWidth(5, 850)
		MSHFlexGrid2.set_ColWidth(6, 700)
		MSHFlexGrid2.set_ColWidth(7, 1080)
		MSHFlexGrid2.set_ColWidth(8, 1080)
		MSHFlexGrid2.set_ColWidth(9, 1080)
	End Sub
	
	''' <summary>
	''' Works out the totals of the current edrs line. Field 9 is quantity times price, field 10 is
	''' quantity times the labor field, and field 11 is tax, which with TaxCode TML also covers the
	''' labor. In time mode the labor field holds units, priced at asm_labor_rate for the tax. The
	''' line with key k is on grid row k + 1. A line with no quantity is left as is.
	''' </summary>
	Public Sub recalculate_EstDetailTotals()
		If Not IsDBNull(edrs.Fields(3).Value) Then
			edrs.Fields(9).Value = edrs.Fields(3).Value * edrs.Fields(6).Value
			edrs.Fields(10).Value = edrs.Fields(3).Value * edrs.Fields(7).Value
			Dim labortotal As Double
			If asm_hrlyrate = False Then
				labortotal = edrs.Fields(3).Value * (edrs.Fields(7).Value * Val(asm_labor_rate))
			Else
				labortotal = edrs.Fields(3).Value * (edrs.Fields(7).Value)
			End If
			If TaxCode = "TML" Then
				edrs.Fields(11).Value = edrs.Fields(3).Value * edrs.Fields(6).Value * edrs.Fields(8).Value / 100 + (labortotal) * edrs.Fields(8).Value / 100
			Else
				edrs.Fields(11).Value = edrs.Fields(3).Value * edrs.Fields(6).Value * edrs.Fields(8).Value / 100
			End If
			MSHFlexGrid2.set_TextMatrix(edrs.Fields(0).Value + 1, 7, edrs.Fields(9).Value)
			MSHFlexGrid2.set_TextMatrix(edrs.Fields(0).Value + 1, 8, edrs.Fields(10).Value)
			MSHFlexGrid2.set_TextMatrix(edrs.Fields(0).Value + 1, 9, edrs.Fields(11).Value)
			edrs.Update()
		End If
	End Sub
	
	''' <summary>
	''' Closes this form's materials picker (TV2Assembly2), shown or hidden, so the next Material
	''' Selection opens it fresh on the current data source.
	''' </summary>
	Sub close_matsel()
		TV2Assembly2.Close()
		ms_open = False
		db_open = False
	End Sub
	
	''' <summary>
	''' Hides the cell editor. With save True its text is first put into the grid cell it covers.
	''' </summary>
	Sub hidecelleditor(ByVal save As Boolean)
		If save Then
			MSHFlexGrid2.set_TextMatrix(MSHFlexGrid2.Row, MSHFlexGrid2.Col, CellEditor.Text)
		End If
		CellEditor.Visible = False
	End Sub
	
	''' <summary>
	''' Pastes the row that Copy or Cut put on the clipboard (grid columns 1 to 9, tab-separated) over
	''' the current grid row and its AssemblyDetail record. Quantity, description, unit, price, labor
	''' and tax go to fields 3 to 8 (blank text and a blank quantity are stored as Null, other blank
	''' numbers as 0), then the line and grid totals are worked out again.
	''' </summary>
	Public Sub EditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditPaste.Click
		Dim cliptext As String
		Dim cells() As String
		Dim pasterow, k As Short
		pasterow = MSHFlexGrid2.Row
		If pasterow < 2 Then Exit Sub
		If Not My.Computer.Clipboard.ContainsText Then Exit Sub
		cliptext = Replace(Replace(My.Computer.Clipboard.GetText, vbCr, ""), vbLf, "")
		cells = Split(cliptext, vbTab)
		If UBound(cells) < 5 Then Exit Sub
		open_AssemblyDetail()
		Do Until edrs.EOF
			If edrs.Fields(0).Value = pasterow - 1 Then
				For k = 0 To 5
					If k = 1 Or k = 2 Then
						If Trim(cells(k)) = "" Then
							edrs.Fields(k + 3).Value = System.DBNull.Value
						Else
							edrs.Fields(k + 3).Value = cells(k)
						End If
					ElseIf IsNumeric(cells(k)) Then
						edrs.Fields(k + 3).Value = CDbl(cells(k))
					ElseIf k = 0 Then
						edrs.Fields(k + 3).Value = System.DBNull.Value
					Else
						edrs.Fields(k + 3).Value = 0
					End If
					MSHFlexGrid2.set_TextMatrix(pasterow, k + 1, cells(k))
				Next k
				edrs.Update()
				recalculate_EstDetailTotals()
				Exit Do
			End If
			edrs.MoveNext()
		Loop 
		close_AssemblyDetail()
		recaculate_flexgridTotals()
	End Sub
	
	''' <summary>
	''' Loads the assembly named in AssemblyName: its id (IdNumber), description, notes and labor mode
	''' from AssemblyInfo (fields 2, 7, 9 and 10), its lines from AssemblyDetail into the grid, and
	''' turns on what Delete Assembly (ToolStripMenuItem7_Click) turns off. It does nothing while
	''' that delete runs, or for a blank or unknown name.
	''' </summary>
	Private Sub AssemblyName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim k As Short
		If _reset_ Then Exit Sub
		If Trim(AssemblyName.Text) = "" Then Exit Sub
		stra = AssemblyName.Text
		findID()
		findrecordEI()
		If eirs.EOF Then
			eirs.Close()
			eirsdbconn.Close()
			Exit Sub
		End If
		If IsDBNull(eirs.Fields(2).Value) Then
			AssemblyDescription.Text = ""
		Else
			AssemblyDescription.Text = eirs.Fields(2).Value
		End If
		If IsDBNull(eirs.Fields(7).Value) Then
			Notes.Text = ""
		Else
			Notes.Text = eirs.Fields(7).Value
		End If
		' Field 9 is "hrly" for an hourly labor rate; any other mode prices labor units at the
		' rate in field 10.
		asm_hrlyrate = True
		If Not IsDBNull(eirs.Fields(9).Value) Then
			If eirs.Fields(9).Value <> "hrly" Then
				asm_hrlyrate = False
				If IsDBNull(eirs.Fields(10).Value) Then
					asm_labor_rate = ""
				Else
					asm_labor_rate = eirs.Fields(10).Value
				End If
			End If
		End If
		eirs.Close()
		eirsdbconn.Close()
		mnul1.Checked = asm_hrlyrate
		mnul2.Checked = Not asm_hrlyrate
		mnusetrate.Visible = Not asm_hrlyrate
		If asm_hrlyrate Then
			Label6.Text = "Hrly Rate"
		Else
			Label6.Text = "Periods Of Time  @  " & asm_labor_rate & "/hr"
		End If
		AssemblyName.BackColor = System.Drawing.SystemColors.Window
		AssemblyDescription.Enabled = True
		Notes.Enabled = True
		MaterialsSelectionButton.Enabled = True
		mnuUpdate.Enabled = True
		EditMenu.Enabled = True
		mnuReports.Enabled = True
		pricing = "resale"
		FlexGridFrame.ForeColor = System.Drawing.Color.Black
		FlexGridFrame.Text = "DataSource = -> " & datapath
		MSHFlexGrid2.Cols = 10
		MSHFlexGrid2.Rows = 2
		MSHFlexGrid2.FixedRows = 1
		If asm_hrlyrate Then
			stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
		Else
			stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax"
		End If
		MSHFlexGrid2.FormatString = stra
		set_cols()
		open_AssemblyDetail()
		' As in the other rebuilds, fields 3 to 11 fill columns 1 to 9 from row 2 on; a Null shows as
		' 0 in the number columns 4 to 8 and as a blank elsewhere.
		inta = 2
		Do Until edrs.EOF
			MSHFlexGrid2.AddItem(CStr(inta - 1))
			MSHFlexGrid2.set_TextMatrix(inta, 0, edrs.Fields(0).Value)
			For k = 1 To 9
				If Not IsDBNull(edrs.Fields(k + 2).Value) Then
					MSHFlexGrid2.set_TextMatrix(inta, k, edrs.Fields(k + 2).Value)
				ElseIf k >= 4 And k <= 8 Then
					MSHFlexGrid2.set_TextMatrix(inta, k, 0)
				Else
					MSHFlexGrid2.set_TextMatrix(inta, k, " ")
				End If
			Next k
			inta = inta + 1
			edrs.MoveNext()
		Loop 
		close_AssemblyDetail()
		recaculate_flexgridTotals()
	End Sub
	''' <summary>
	''' Lists the stored assemblies (AssemblyInfo names) in AssemblyName and sets up the empty grid.
	''' What needs a chosen assembly stays off until one is picked (AssemblyName_Leave), as after
	''' Delete Assembly; IdNumber 0 matches no assembly until then.
	''' </summary>
	Private Sub AsemblyEditForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		ms_open = False
		IdNumber = 0
		If aidbconn.State = ADODB.ObjectStateEnum.adStateClosed Then aidbconn.Open(dftprovstring & dftopenstring)
		If airs.State = ADODB.ObjectStateEnum.adStateOpen Then airs.Close()
		airs.Open("select * from AssemblyInfo Order By Name", aidbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		Do Until airs.EOF
			If Not IsDBNull(airs.Fields(1).Value) Then AssemblyName.Items.Add(airs.Fields(1).Value)
			airs.MoveNext()
		Loop
		airs.Close()
		aidbconn.Close()
		AssemblyName.Text = ""
		AssemblyDescription.Enabled = False
		Notes.Enabled = False
		MaterialsSelectionButton.Enabled = False
		mnuUpdate.Enabled = False
		EditMenu.Enabled = False
		mnuReports.Enabled = False
		EditPaste.Enabled = False
		ToolStripMenuItem3.Enabled = False
		ToolStripMenuItem7.Enabled = False
		Label6.Text = ""
		pricing = "resale"
		FlexGridFrame.Text = "DataSource = -> " & datapath
		MSHFlexGrid2.Cols = 10
		MSHFlexGrid2.Rows = 2
		MSHFlexGrid2.FixedRows = 1
		stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
		MSHFlexGrid2.FormatString = stra
		set_cols()
	End Sub
	''' <summary>
	''' Leaving the description box stores it in the assembly's AssemblyInfo row (field 2), as
	''' Notes_Leave stores the notes.
	''' </summary>
	Private Sub AssemblyDescription_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AssemblyDescription.Leave
		findrecordEI()
		If Not eirs.EOF Then
			eirs.Fields(2).Value = AssemblyDescription.Text
			eirs.Update()
		End If
		eirs.Close()
		eirsdbconn.Close()
	End Sub
	''' <summary>
	''' Double-clicking a cell of columns 1 to 6 below the blank row edits it, as in AssemblyForm.
	''' </summary>
	Private Sub MSHFlexGrid2_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.DblClick
		If MSHFlexGrid2.Col = 0 Or MSHFlexGrid2.Col > 6 Then Exit Sub
		If MSHFlexGrid2.Row < 2 Then
			Beep()
			Exit Sub
		End If
		If MSHFlexGrid2.Col = 1 Then sourceCol = 1
		ShowCellEditor()
	End Sub
	''' <summary>
	''' Lays CellEditor (which shares FlexGridFrame with the grid) over the current cell, holding the
	''' cell's text, and gives it the focus. The grid gives the cell position in twips.
	''' </summary>
	Sub ShowCellEditor()
		cellRow = MSHFlexGrid2.Row
		CellEditor.SetBounds(MSHFlexGrid2.Left + VB6.TwipsToPixelsX(MSHFlexGrid2.CellLeft), MSHFlexGrid2.Top + VB6.TwipsToPixelsY(MSHFlexGrid2.CellTop), VB6.TwipsToPixelsX(MSHFlexGrid2.CellWidth), VB6.TwipsToPixelsY(MSHFlexGrid2.CellHeight))
		CellEditor.Text = MSHFlexGrid2.get_TextMatrix(MSHFlexGrid2.Row, MSHFlexGrid2.Col)
		CellEditor.Visible = True
		CellEditor.BringToFront()
		CellEditor.Focus()
		CellEditor.SelectAll()
	End Sub
	''' <summary>
	''' Enter in the cell editor stores its text in the cell under it and in that line's AssemblyDetail
	''' field (grid column k shows field k + 2: quantity, description, unit, price, labor, tax %), then
	''' works out the line's and the grid's totals again; the number columns take only a number.
	''' Escape drops the edit.
	''' </summary>
	Private Sub CellEditor_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CellEditor.KeyPress
		Dim col As Short
		Select Case Asc(eventArgs.KeyChar)
			Case 27
				eventArgs.Handled = True
				hidecelleditor(False)
				MSHFlexGrid2.Focus()
			Case 13
				eventArgs.Handled = True
				col = MSHFlexGrid2.Col
				If col <> 2 And col <> 3 And Not IsNumeric(CellEditor.Text) Then
					Beep()
					Exit Sub
				End If
				hidecelleditor(True)
				open_AssemblyDetail()
				Do Until edrs.EOF
					If edrs.Fields(0).Value = cellRow - 1 Then
						If col = 2 Or col = 3 Then
							edrs.Fields(col + 2).Value = CellEditor.Text
						Else
							edrs.Fields(col + 2).Value = CDbl(CellEditor.Text)
						End If
						edrs.Update()
						recalculate_EstDetailTotals()
						Exit Do
					End If
					edrs.MoveNext()
				Loop
				close_AssemblyDetail()
				recaculate_flexgridTotals()
				MSHFlexGrid2.Focus()
		End Select
	End Sub
	''' <summary>
	''' An edit left unfinished (the focus went elsewhere) is dropped.
	''' </summary>
	Private Sub CellEditor_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CellEditor.Leave
		hidecelleditor(False)
	End Sub
	''' <summary>
	''' Stores the labor mode in the chosen assembly's AssemblyInfo row: field 9 "hrly", or "time"
	''' with the rate asm_labor_rate in field 10. With none chosen nothing is stored.
	''' </summary>
	Sub save_labor_mode()
		findrecordEI()
		If Not eirs.EOF Then
			If asm_hrlyrate Then
				eirs.Fields(9).Value = "hrly"
				eirs.Fields(10).Value = System.DBNull.Value
			Else
				eirs.Fields(9).Value = "time"
				eirs.Fields(10).Value = asm_labor_rate
			End If
			eirs.Update()
		End If
		eirs.Close()
		eirsdbconn.Close()
	End Sub
	''' <summary>
	''' Labor Rate > Labor Units Are Hrly Rates: column 5 holds hourly labor.
	''' </summary>
	Public Sub mnul1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnul1.Click
		mnul1.Checked = True
		mnul2.Checked = False
		mnusetrate.Visible = False
		mnuhello.Visible = False
		asm_hrlyrate = True
		Label6.Text = "Hrly Rate"
		stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
		MSHFlexGrid2.FormatString = stra
		set_cols()
		recaculate_flexgridTotals()
		save_labor_mode()
	End Sub
	''' <summary>
	''' Labor Rate > Labor Units Are Periods Of Time: column 5 holds labor units, priced at the
	''' assembly rate asm_labor_rate, which Form2 (form_id 2) asks for while there is none.
	''' </summary>
	Public Sub mnul2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnul2.Click
		If asm_labor_rate = "" Then
			form_id = 2
			Form2.ShowDialog()
		End If
		mnul2.Checked = True
		mnul1.Checked = False
		mnusetrate.Visible = True
		mnuhello.Visible = True
		mnuhello.Text = "    Labor Rate = " & asm_labor_rate
		asm_hrlyrate = False
		Label6.Text = "Periods Of Time  @  " & asm_labor_rate & "/hr"
		stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor/unts|Total Tax"
		MSHFlexGrid2.FormatString = stra
		set_cols()
		recaculate_flexgridTotals()
		save_labor_mode()
	End Sub
	Public Sub mnusetrate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnusetrate.Click
		form_id = 2
		Form2.ShowDialog()
		mnul2_Click(mnul2, New System.EventArgs())
	End Sub
	''' <summary>
	''' File > Load New DataSource: another price list (.est) becomes the default, as in the section
	''' window; the picker is closed so that it opens on the new one.
	''' </summary>
	Public Sub mnuloadds_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuloadds.Click
		close_matsel()
		OpenFileDialog1.Title = "Select Default DataSource"
		OpenFileDialog1.InitialDirectory = app_path
		OpenFileDialog1.Filter = "DataSource Files|*.est"
		OpenFileDialog1.FileName = ""
		OpenFileDialog1.ShowDialog()
		If OpenFileDialog1.FileName <> "" Then
			strFullPathName = OpenFileDialog1.FileName
			get_filename(strFullPathName)
			connstring = "provider=microsoft.jet.oledb.4.0; data SOURCE=" & strFullPathName
			SaveDataSource(strFullPathName, strFileName)
		End If
		FlexGridFrame.Text = "DataSource = -> " & datapath
	End Sub
	Public Sub mnuass_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuass.Click
		stra = "AssemblyHelp.rtf"
		HelpForm.Show()
	End Sub
End Class
