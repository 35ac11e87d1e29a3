' Handles the estimate form's labor-mode menu choices and its New, New Assembly, help and
' print-assembly menus. Choosing hourly mode (mnul1) or time-period mode (mnul2) writes the mode
' and rate into the job's EstimateInfo row and swaps the grid headers. It then calls
' update_sec_ASM to recompute the labor column of every section and assembly line, and only after
' that recalculates the totals. update_sec_ASM reads the form-level hrlyrate flag and labor_rate,
' so both must be set before it runs. Connections and record sets are form-level objects shared by
' the handlers, so each handler closes an open set before reopening it.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class EstmateTakeOffForm
	Inherits System.Windows.Forms.Form
	
	Public Sub mnul1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnul1.Click
		mnul1.Checked = True
		mnul2.Checked = False
		' update_sec_ASM and the later handlers read this flag, so it is set before the database
		' and grid work below.
		hrlyrate = True
		Label6.Text = "Hrly Rate"
		' The connection may already be open from other handlers, so it is opened only when
		' closed; reopening an open ADODB connection raises an error.
		If eirsdbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
			eirsdbconn.Open(dftprovstring & dftopenstring)
		End If
		If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then
			eirs.Close()
		End If
		eirs.Open("select * from [EstimateInfo] where [JobId#]  =  " & jobidnumber, eirsdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
		' BOF straight after Open means the job has no EstimateInfo row. Both objects are closed
		' and the grid is left untouched.
		If eirs.BOF Then
			eirs.Close()
			eirsdbconn.Close()
			Exit Sub
		End If
		eirs.MoveFirst()
		' Field 11 holds the mode word ("hrly" here, "time" in mnul2_Click). Field 12 holds the
		' rate, which hourly mode clears to DBNull.
		eirs.Fields(11).Value = "hrly"
		eirs.Fields(12).Value = System.DBNull.Value
		eirs.Update()
		eirs.Close()
		eirsdbconn.Close()
        ' Leading "|" leaves the fixed column 0 header blank. '<' and '>' set left and right
        ' alignment. Only the headers of columns 5 and 8 differ from the time-mode string in
        ' mnul2_Click.
        stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
		MSHFlexGrid2.FormatString = stra
		set_cols()
		' Runs after hrlyrate is set, because it picks the conversion from that flag. It also runs
		' before the totals, so recalculation covers the rewritten rows.
		update_sec_ASM()
		recaculate_flexgridTotals()
		If txtTotal.Text <> "" Then
			mnuupdate.Enabled = True
			ReportsProposalsEtc.Enabled = True
		End If
		' Hides the rate menu items that mnul2_Click makes visible.
		mnusetrate.Visible = False
		mnuhello.Visible = False
	End Sub
	
	
	''' <summary>
	''' Rewrites the labor value of each grid row whose description (column 2) contains "ASM:" or
	''' "SEC:". It finds the row's info record by exact description and re-reads that record by its
	''' ID# (field 8). It then finds the EstimateDetail record whose field 0 equals the row's tag in
	''' column 0, and writes the new value to the grid and to that record.
	''' </summary>
	Private Sub update_sec_ASM()
        Dim strtagasm As String
		Dim strtagsec As String
		Dim i As Short
		' A section's or assembly's own rate converts only its line; the estimate keeps its rate.
		Dim est_labor_rate As String = labor_rate
		
		For i = 0 To MSHFlexGrid2.Rows - 1
			stra = MSHFlexGrid2.get_TextMatrix(i, 2)
			' A row is checked for "ASM:" and then, separately, for "SEC:", so one row can go
			' through both blocks.
			If InStr(stra, "ASM:") Then 
				If aidbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
					aidbconn.Open(dftprovstring & dftopenstring)
				End If
				If airs.State = ADODB.ObjectStateEnum.adStateOpen Then
					airs.Close()
				End If
				airs.Open("select * from EstAsmInfo Where jobid =" & jobidnumber, aidbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
				intx = airs.RecordCount
				strtagasm = ""
				airs.MoveFirst()
				Do Until airs.EOF
					X = airs.RecordCount
					strx = airs.Fields(0).Value
					If strx = stra Then
						strtagasm = airs.Fields(8).Value
						airs.MoveLast()
					End If
					airs.MoveNext()
				Loop 
				airs.Close()
				' A name with no match leaves strtagasm empty, and this ends the whole pass,
				' including later lines.
				If strtagasm = "" Then Exit Sub
				airs.Open("select * from EstAsmInfo Where [jobid] = " & jobidnumber & " and [ID#] = " & strtagasm, aidbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
				' When field 9 is DBNull, asm_hrlyrate keeps whatever value it already had, and
				' labor_rate stays at the estimate's rate.
				If Not IsDBNull(airs.Fields(9).Value) Then
					If airs.Fields(9).Value = "hrly" Then
						asm_hrlyrate = True
					Else
						asm_hrlyrate = False
						' A time-based assembly carries its own rate in field 10. It replaces
						' labor_rate for this row only and is restored at the end of the
						' iteration.
						labor_rate = airs.Fields(10).Value
					End If
				End If
				If eddbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
					eddbconn.Open(dftprovstring & dftopenstring)
				End If
				If edrs.State = ADODB.ObjectStateEnum.adStateOpen Then
					edrs.Close()
				End If
				edrs.Open("select * from [EstimateDetail] where [job id] = " & jobidnumber & " Order By " & "Tag", eddbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
				edrs.MoveFirst()
				' A linear scan for the detail record whose first field matches the grid tag; Exit
				' Do leaves edrs positioned on that record.
				Do Until edrs.EOF
					If edrs.Fields(0).Value = MSHFlexGrid2.get_TextMatrix(i, 0) Then Exit Do
					edrs.MoveNext()
				Loop 
				' Every branch that runs with hrlyrate true copies field 5 unchanged. Every branch
				' with hrlyrate false divides field 5 by labor_rate. So the estimate's mode
				' decides whether the value is converted, and the assembly's mode decides only
				' which rate is used. Example: field 5 = 90 and labor_rate = 45 give 2 in column
				' 5; with quantity 3, column 8 becomes 6.
				If (hrlyrate And Not asm_hrlyrate) Or (asm_hrlyrate And Not hrlyrate) Then
					If hrlyrate And Not asm_hrlyrate Then
						edrs.Fields(7).Value = airs.Fields(5).Value
                        MSHFlexGrid2.set_TextMatrix(i, 5, CStr(edrs.Fields(7).Value))
						' Column 8 is quantity (column 1) times the unit labor value (column 5).
						' It is also stored in detail field 10 so the saved record matches the
						' grid.
						MSHFlexGrid2.set_TextMatrix(i, 8, CStr(CDbl(MSHFlexGrid2.get_TextMatrix(i, 1)) * CDbl(MSHFlexGrid2.get_TextMatrix(i, 5))))
						edrs.Fields(10).Value = MSHFlexGrid2.get_TextMatrix(i, 8)
						edrs.Update()
					End If
					If asm_hrlyrate And Not hrlyrate Then
						edrs.Fields(7).Value = airs.Fields(5).Value / CDbl(labor_rate)
                        MSHFlexGrid2.set_TextMatrix(i, 5, CStr(edrs.Fields(7).Value))
						MSHFlexGrid2.set_TextMatrix(i, 8, CStr(CDbl(MSHFlexGrid2.get_TextMatrix(i, 1)) * CDbl(MSHFlexGrid2.get_TextMatrix(i, 5))))
						edrs.Fields(10).Value = MSHFlexGrid2.get_TextMatrix(i, 8)
						edrs.Update()
					End If
				Else
					If asm_hrlyrate And hrlyrate Then
						edrs.Fields(7).Value = airs.Fields(5).Value
                        MSHFlexGrid2.set_TextMatrix(i, 5, CStr(edrs.Fields(7).Value))
						MSHFlexGrid2.set_TextMatrix(i, 8, CStr(CDbl(MSHFlexGrid2.get_TextMatrix(i, 1)) * CDbl(MSHFlexGrid2.get_TextMatrix(i, 5))))
						edrs.Fields(10).Value = MSHFlexGrid2.get_TextMatrix(i, 8)
						edrs.Update()
					Else
						edrs.Fields(7).Value = airs.Fields(5).Value / CDbl(labor_rate)
                        MSHFlexGrid2.set_TextMatrix(i, 5, CStr(edrs.Fields(7).Value))
						MSHFlexGrid2.set_TextMatrix(i, 8, CStr(CDbl(MSHFlexGrid2.get_TextMatrix(i, 1)) * CDbl(MSHFlexGrid2.get_TextMatrix(i, 5))))
						edrs.Fields(10).Value = MSHFlexGrid2.get_TextMatrix(i, 8)
						edrs.Update()
					End If
					
				End If
			End If
			If InStr(stra, "SEC:") Then 
				If aidbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
					aidbconn.Open(dftprovstring & dftopenstring)
				End If
				If airs.State = ADODB.ObjectStateEnum.adStateOpen Then
					airs.Close()
				End If
				airs.Open("select * from sectionInfo Where jobid =" & jobidnumber, aidbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
				strtagsec = ""
				' Unlike the assembly path, an empty sectionInfo result is caught here. That
				' leaves strtagsec empty, and only this row is skipped.
				If Not airs.BOF Then
					found_match = False
					airs.MoveFirst()
					Do Until airs.EOF
						X = airs.RecordCount
						strx = airs.Fields(0).Value
						If strx = stra Then
							strtagsec = airs.Fields(8).Value
							airs.MoveLast()
						End If
						airs.MoveNext()
					Loop 
				End If
				airs.Close()
				If strtagsec = "" Then Continue For
				airs.Open("select * from sectionInfo Where [jobid] = " & jobidnumber & " and [ID#] = " & strtagsec, aidbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
				
				' Works like the assembly branch, but field 9 is compared without a DBNull check.
				If airs.Fields(9).Value = "hrly" Then
					sec_hrlyrate = True
				Else
					sec_hrlyrate = False
					labor_rate = airs.Fields(10).Value
				End If
				If eddbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
					eddbconn.Open(dftprovstring & dftopenstring)
				End If
				If edrs.State = ADODB.ObjectStateEnum.adStateOpen Then
					edrs.Close()
				End If
				edrs.Open("select * from [EstimateDetail] where [job id] = " & jobidnumber & " Order By " & "Tag", eddbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
				edrs.MoveFirst()
				Do Until edrs.EOF
					If edrs.Fields(0).Value = MSHFlexGrid2.get_TextMatrix(i, 0) Then Exit Do
					edrs.MoveNext()
				Loop 
				If (hrlyrate And Not sec_hrlyrate) Or (sec_hrlyrate And Not hrlyrate) Then
					If hrlyrate And Not sec_hrlyrate Then
						edrs.Fields(7).Value = airs.Fields(5).Value
                        MSHFlexGrid2.set_TextMatrix(i, 5, CStr(edrs.Fields(7).Value))
						MSHFlexGrid2.set_TextMatrix(i, 8, CStr(CDbl(MSHFlexGrid2.get_TextMatrix(i, 1)) * CDbl(MSHFlexGrid2.get_TextMatrix(i, 5))))
						edrs.Fields(10).Value = MSHFlexGrid2.get_TextMatrix(i, 8)
						edrs.Update()
					End If
					If sec_hrlyrate And Not hrlyrate Then
						edrs.Fields(7).Value = airs.Fields(5).Value / CDbl(labor_rate)
                        MSHFlexGrid2.set_TextMatrix(i, 5, CStr(edrs.Fields(7).Value))
						MSHFlexGrid2.set_TextMatrix(i, 8, CStr(CDbl(MSHFlexGrid2.get_TextMatrix(i, 1)) * CDbl(MSHFlexGrid2.get_TextMatrix(i, 5))))
						edrs.Fields(10).Value = MSHFlexGrid2.get_TextMatrix(i, 8)
						edrs.Update()
					End If
				Else
					If sec_hrlyrate And hrlyrate Then
						edrs.Fields(7).Value = airs.Fields(5).Value
                        MSHFlexGrid2.set_TextMatrix(i, 5, CStr(edrs.Fields(7).Value))
						MSHFlexGrid2.set_TextMatrix(i, 8, CStr(CDbl(MSHFlexGrid2.get_TextMatrix(i, 1)) * CDbl(MSHFlexGrid2.get_TextMatrix(i, 5))))
						edrs.Fields(10).Value = MSHFlexGrid2.get_TextMatrix(i, 8)
						edrs.Update()
					Else
						edrs.Fields(7).Value = airs.Fields(5).Value / CDbl(labor_rate)
                        MSHFlexGrid2.set_TextMatrix(i, 5, CStr(edrs.Fields(7).Value))
						MSHFlexGrid2.set_TextMatrix(i, 8, CStr(CDbl(MSHFlexGrid2.get_TextMatrix(i, 1)) * CDbl(MSHFlexGrid2.get_TextMatrix(i, 5))))
						edrs.Fields(10).Value = MSHFlexGrid2.get_TextMatrix(i, 8)
						edrs.Update()
					End If
					
				End If
			End If
			' Puts back the estimate-wide rate saved before the loop, so a section's or assembly's
			' rate cannot carry over to later rows.
			labor_rate = est_labor_rate
		Next i
		If airs.State = ADODB.ObjectStateEnum.adStateOpen Then
			airs.Close()
		End If
		If edrs.State = ADODB.ObjectStateEnum.adStateOpen Then
			' Any pending edit on the last detail record is committed before the set is closed.
			edrs.Update()
			edrs.Close()
		End If
	
	
	End Sub
	
	Public Sub mnul2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnul2.Click
		
		' When no rate is set yet, Form2 is shown modally with form_id = 1 before labor_rate is
		' read below.
		If labor_rate = "" Then
			form_id = 1
			Form2.ShowDialog()
		End If
		mnusetrate.Visible = True
		mnuhello.Visible = True
		
        mnuhello.Text = "    Labor Rate = " & labor_rate
        
		mnul2.Checked = True
		mnul1.Checked = False
		hrlyrate = False
		Label6.Text = "Periods Of Time  @  " & labor_rate & "/hr"
		If eirsdbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
			eirsdbconn.Open(dftprovstring & dftopenstring)
		End If
		If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then
			eirs.Close()
		End If
		eirs.Open("select * from [EstimateInfo] where [JobId#]  =  " & jobidnumber, eirsdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
		If eirs.BOF Then
			eirs.Close()
			eirsdbconn.Close()
			Exit Sub
		End If
		eirs.MoveFirst()
		eirs.Fields(11).Value = "time"
		' Time mode stores the current labor_rate with the mode word so the job keeps its rate.
		eirs.Fields(12).Value = labor_rate
		eirs.Update()
		eirs.Close()
		eirsdbconn.Close()
        ' Columns 5 and 8 now hold labor units rather than hourly amounts, matching the division
        ' done in update_sec_ASM.
        stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor/unts|Total Tax"
		MSHFlexGrid2.FormatString = stra
		set_cols()
		update_sec_ASM()
		recaculate_flexgridTotals()
		If txtTotal.Text <> "" Then
			mnuupdate.Enabled = True
			ReportsProposalsEtc.Enabled = True
		End If
	End Sub
	
	''' <summary>
	''' The help file name is passed through the shared stra variable, which HelpForm is shown
	''' after.
	''' </summary>
	Public Sub mnulaborratehlp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnulaborratehlp.Click
		stra = "LaborRate.rtf"
		HelpForm.Show()
	End Sub
	
	Public Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
		
		Cursor = System.Windows.Forms.Cursors.WaitCursor
		TextBox1.Visible = False
		CustomerName.Visible = True
		
		' A job id of 0 marks the form as holding no saved job. The menus and buttons below stay
		' disabled until a customer and job exist.
		jobidnumber = 0
		Label8.Enabled = False
		ms_open = False
		EditMenu.Enabled = False
		mnuupdate.Enabled = False
		ReportsProposalsEtc.Enabled = False
		EditPaste.Enabled = False
		ToolStripMenuItem4.Enabled = False
		mnuSelect.Enabled = False
		LoadDataSource.Enabled = False
		mnuNewAssembly.Enabled = False
		mnuEDditAssembly.Enabled = False
		mnuInsertassembly.Enabled = False
		mnuAddSec.Enabled = False
		mnuCustEdit.Enabled = False
		hrlyrate = True
		Label6.Text = "Hrly Rate"
		Label8.Text = "Status:  Pending"
		txtDate.Text = Today
		CustomerName.Text = ""
		CustomerName.Items.Clear()
		' With pricing just set to "resale", the frame text is drawn in black; red marks cost
		' pricing.
		pricing = "resale"
		
		If pricing = "cost" Then
			FlexgridFrame.ForeColor = System.Drawing.Color.Red
		Else
			FlexgridFrame.ForeColor = System.Drawing.Color.Black
		End If
		
		FlexgridFrame.Text = "DataSource = -> " & datapath
		JobName.Text = ""
		JobDescription.Text = ""
		AdditionalJobDescription.Text = ""
		txtDate.Text = ""
		JobId.Text = ""
		JobName.Enabled = False
		JobDescription.Enabled = False
		MaterialsSelectionButton.Enabled = False
		AssemblyButton.Enabled = False
		AddSecButton.Enabled = False
		JobId.ReadOnly = True
		EditCustomerButton.Enabled = False
		NewCustomerButton.Enabled = True
		txtDate.Text = Today
		' Resets the grid to one header row and one empty data row across ten columns, with
		' hourly-mode headers to match hrlyrate = True.
		MSHFlexGrid2.Cols = 10
		MSHFlexGrid2.Rows = 2
		MSHFlexGrid2.FixedRows = 1
        stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
		MSHFlexGrid2.FormatString = stra
		set_cols()
		intx = 1
		Me.Show()
		If cidbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
			cidbconn.Open(dftprovstring & dftopenstring)
		End If
		If cirs.State = ADODB.ObjectStateEnum.adStateOpen Then
			cirs.Close()
		End If
		cirs.Open("select * from [CustomerInfo]", cidbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		Cursor = System.Windows.Forms.Cursors.Arrow
		' With no customers on file, the new-customer flow starts at once instead of offering an
		' empty list.
		If cirs.BOF Then
			Call NewCustomerButton_Click(NewCustomerButton, New System.EventArgs())
			Exit Sub
		Else
			Cursor = System.Windows.Forms.Cursors.WaitCursor
			cirs.MoveFirst()
	Dim sStep As Int32 = 1
	Dim iLimit As Int32 = cirs.RecordCount
	Dim index As Int32 = 1
	' Steps through RecordCount records from the first, adding each customer's first field to the
	' combo box.
	For a = index To iLimit Step sStep
				CustomerName.Items.Add(cirs.Fields(0).Value)
				cirs.MoveNext()
			Next 
			cirs.Close()
			cidbconn.Close()
			AssemblyButton.Visible = True
			Frame2(1).Visible = False
			CustomerName.Enabled = True
			CustomerName.Focus()
			Cursor = System.Windows.Forms.Cursors.Arrow
			' Any estimate record set or connection left open by an earlier job is closed, so the
			' new estimate starts without one.
			If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then
				eirs.Close()
			End If
			If eirsdbconn.State = ADODB.ObjectStateEnum.adStateOpen Then
				eirsdbconn.Close()
			End If
			Exit Sub
		End If
	End Sub
	
	
	Public Sub mnuNewAssembly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNewAssembly.Click
		' Calls matselect_close, then hands the current job id to the assembly form as a string
		' through idvariable.
		matselect_close()
        idvariable = CStr(jobidnumber)
        AssemblyForm.Show()
	End Sub
	
	Public Sub mnuNewEst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNewEst.Click
		stra = "NewEstHelp.rtf"
		HelpForm.Show()
	End Sub
	
	Public Sub mnuPrintASM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintASM.Click
		
		Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		' Picks the print form by country code. AU and USA share Form7, and any other code opens
		' no form while the cursor is still reset.
		If CountryCode = "AU" Then
			Form7.Show()
		ElseIf CountryCode = "ZA" Then 
			Form7ZA.Show()
		ElseIf CountryCode = "USA" Then 
			Form7.Show()
		ElseIf CountryCode = "UK" Then 
			Form7UK.Show()
		End If
		
		Cursor  = System.Windows.Forms.Cursors.Default
	End Sub
	
End Class
