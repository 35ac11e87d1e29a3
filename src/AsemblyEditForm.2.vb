' Two menu handlers re-price the current job's assembly lines and then redraw the grid. Each opens
' the job's AssemblyDetail rows and the items table from the data source at datapath, matches each
' detail row to items rows, and copies price and labour figures back, saving each match. Cost
' pricing copies the price as is, while resale pricing adds the item's percentage markup. Both
' then save DefaultDSId to the record that findrecordEI selects, reload MSHFlexGrid2 from
' AssemblyDetail, format the money columns, and record the mode in pricing and in the frame
' caption.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class AsemblyEditForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Group box around the grid; its caption shows datapath and the pricing mode, with red text
	''' for cost and black for resale.
	''' </summary>
	Public WithEvents FlexGridFrame As System.Windows.Forms.GroupBox
	
	Public Sub mnuUpdateCost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdateCost.Click
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		' The detail connection is opened only when closed, so an already open connection is
		' reused.
		If eddbconn.State = ADODB.ObjectStateEnum.adStateClosed Then eddbconn.Open(dftprovstring & dftopenstring, "", "", -1)
		' The recordset is closed before reopening because ADO will not open a recordset that is
		' already open.
		If edrs.State = ADODB.ObjectStateEnum.adStateOpen Then edrs.Close()
		' Uses a dynamic cursor with optimistic locking so each matched row can be edited and
		' saved in place through Update.
		edrs.Open("select * from [AssemblyDetail] where [job id] = " & CStr(IdNumber) & " Order By Tag", eddbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
		
		X = edrs.RecordCount
		
		' The estimate connection is always closed and reopened, so it uses the current datapath.
		If dbestconn.State = ADODB.ObjectStateEnum.adStateOpen Then dbestconn.Close()
		dbestconn.Open(dftprovstring & "Data Source=" & datapath, "", "", -1)
		
		' When rsest is closed, it opens on items ordered by SectionNumber and Tag; the static
		' cursor lets MoveFirst rewind it for each detail row.
		If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close() Else rsest.Open("select * from items Order By SectionNumber, Tag", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		
		X = rsest.RecordCount
		
		' BOF and EOF are both true only for an empty set, where MoveFirst would raise an error;
		' the loop below then does nothing.
		If Not (edrs.BOF And edrs.EOF) Then edrs.MoveFirst()
		Do Until edrs.EOF
			If Not IsDbNull(edrs.Fields(4).Value) Then
				' Each detail row scans the whole items table again, so the work grows with detail
				' rows times items rows.
				rsest.MoveFirst()
				
				Do Until rsest.EOF
					
					If Not IsDbNull(rsest.Fields(3).Value) Then
						' Items field 3 is matched to detail field 4. The scan keeps going after a
						' match, so if several items share the key, each one overwrites the row
						' and the last in SectionNumber, Tag order wins.
						If rsest.Fields(3).Value = edrs.Fields(4).Value Then
							' Items fields 5, 6 and 7 go into detail fields 6, 7 and 8, which the
							' grid later shows as columns 4, 5 and 6.
							edrs.Fields(6).Value = rsest.Fields(5).Value
							edrs.Fields(7).Value = rsest.Fields(6).Value
							edrs.Fields(8).Value = rsest.Fields(7).Value
							edrs.Update()
							' Runs after every saved match while edrs is still on that row.
							recalculate_EstDetailTotals()
						End If
					End If
					
					rsest.MoveNext()
					
				Loop 
			End If
			
			edrs.MoveNext()
		Loop 
		
		
		rsest.Close()
		dbestconn.Close()
		
		edrs.Close()
		eddbconn.Close()
		' findrecordEI is expected to leave eirs on a current record, because its field 5 is
		' written and the record and its connection are closed right after.
		findrecordEI()
		eirs.Fields(5).Value = DefaultDSId
		eirs.Update()
		eirs.Close()
		eirsdbconn.Close()
		
		' Setting Rows to 2 with one fixed row leaves header row 0 and an empty row 1, so AddItem
		' appends data from row 2, which is why inta starts at 2.
		Me.MSHFlexGrid2.Cols = 10
		Me.MSHFlexGrid2.Rows = 2
		Me.MSHFlexGrid2.FixedRows = 1
		If asm_hrlyrate Then
			' In the format string, the leading bar leaves the column 0 header blank, and < and >
			' set left and right alignment; only the column 5 header depends on asm_hrlyrate.
			stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
			MSHFlexGrid2.FormatString = stra
		Else
			stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax"
			MSHFlexGrid2.FormatString = stra
		End If
		set_cols() 'sets up flexgrid2 OK
		' The assembly detail is reread after the updates above, so the grid shows the new prices.
		open_AssemblyDetail()
		If Not (edrs.BOF And edrs.EOF) Then edrs.MoveFirst()
		inta = 2
		
		Do Until edrs.EOF
			' AddItem puts the running line number in column 0, but the next line replaces it with
			' field 0, which has no null check.
			MSHFlexGrid2.AddItem(CStr(inta - 1))
			MSHFlexGrid2.set_TextMatrix(inta, 0, edrs.Fields(0).Value)
			If Not IsDbNull(edrs.Fields(3).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 1, edrs.Fields(3).Value)
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 1, " ")
			End If
			If IsDbNull(edrs.Fields(4).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 2, " ")
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 2, edrs.Fields(4).Value)
			End If
			If IsDbNull(edrs.Fields(5).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 3, " ")
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 3, edrs.Fields(5).Value)
			End If
			' Missing numeric fields show as 0 and missing text fields as a space, so the currency
			' pass below never meets a null.
			If IsDbNull(edrs.Fields(6).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 4, 0)
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 4, edrs.Fields(6).Value)
			End If
			If IsDbNull(edrs.Fields(7).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 5, 0)
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 5, edrs.Fields(7).Value)
			End If
			If IsDbNull(edrs.Fields(8).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 6, 0)
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 6, edrs.Fields(8).Value)
			End If
			If IsDbNull(edrs.Fields(9).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 7, 0)
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 7, edrs.Fields(9).Value)
			End If
			If IsDbNull(edrs.Fields(10).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 8, 0)
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 8, edrs.Fields(10).Value)
			End If
			If IsDbNull(edrs.Fields(11).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 9, " ")
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 9, edrs.Fields(11).Value)
			End If
			inta = inta + 1
			edrs.MoveNext()
		Loop 
		
		close_AssemblyDetail()
		recaculate_flexgridTotals()
		' Rows run from 2 to the last row; column 4 gets four decimals and column 7 gets two, with
		' a leading digit, parentheses for negatives and digit grouping, for example 1234.5 as
		' $1,234.5000 under a US culture.
		intx = MSHFlexGrid2.Rows - 1
		For a = 2 To intx 'make the Cost/unit column dollars
			If MSHFlexGrid2.get_TextMatrix(a, 4) <> "" Then
				MSHFlexGrid2.set_TextMatrix(a, 4, FormatCurrency(MSHFlexGrid2.get_TextMatrix(a, 4), 4, TriState.True, TriState.True, TriState.True))
			End If
			If MSHFlexGrid2.get_TextMatrix(a, 7) <> "" Then
				MSHFlexGrid2.set_TextMatrix(a, 7, FormatCurrency(MSHFlexGrid2.get_TextMatrix(a, 7), 2, TriState.True, TriState.True, TriState.True))
			End If
		Next 
		' pricing records which price basis the grid now holds.
		pricing = "cost"
		Me.FlexGridFrame.ForeColor = System.Drawing.Color.Red
		Me.FlexGridFrame.Text = "DataSource = -> " & datapath & "               Cost Prices"
		Me.Cursor = System.Windows.Forms.Cursors.Arrow
	End Sub
	
	''' <summary>
	''' Same flow as the cost update; only the calculation of detail field 6 and the final pricing
	''' label and colour differ.
	''' </summary>
	Public Sub mnuUpdateResale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdateResale.Click
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		If eddbconn.State = ADODB.ObjectStateEnum.adStateClosed Then eddbconn.Open(dftprovstring & dftopenstring, "", "", -1)
		If edrs.State = ADODB.ObjectStateEnum.adStateOpen Then edrs.Close()
		edrs.Open("select * from [AssemblyDetail] where [job id] = " & CStr(IdNumber) & " Order By Tag", eddbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
		
		X = edrs.RecordCount
		
		If dbestconn.State = ADODB.ObjectStateEnum.adStateOpen Then dbestconn.Close()
		dbestconn.Open(dftprovstring & "Data Source=" & datapath, "", "", -1)
		
		If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close() Else rsest.Open("select * from items Order By SectionNumber, Tag", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		
		X = rsest.RecordCount
		
		If Not (edrs.BOF And edrs.EOF) Then edrs.MoveFirst()
		Do Until edrs.EOF
			If Not IsDbNull(edrs.Fields(4).Value) Then
				rsest.MoveFirst()
				
				Do Until rsest.EOF
					
					If Not IsDbNull(rsest.Fields(3).Value) Then
						If rsest.Fields(3).Value = edrs.Fields(4).Value Then
							
							' Both parts of the test are always evaluated because And does not
							' short-circuit; only the markup field 12 is allowed to be null in
							' this branch.
							If Not IsDbNull(rsest.Fields(12).Value) And Not IsDbNull(rsest.Fields(5).Value) Then
								' Field 12 is a percentage markup on the items price; for example
								' a price of 10 with markup 25 gives 10 + 10 × 0.25 = 12.5.
								edrs.Fields(6).Value = rsest.Fields(5).Value + (rsest.Fields(5).Value * (rsest.Fields(12).Value / 100))
							ElseIf Not IsDbNull(rsest.Fields(5).Value) Then 
								edrs.Fields(6).Value = rsest.Fields(5).Value
							End If
							edrs.Fields(7).Value = rsest.Fields(6).Value
							edrs.Fields(8).Value = rsest.Fields(7).Value
							edrs.Update()
							recalculate_EstDetailTotals()
						End If
					End If
					
					rsest.MoveNext()
					
				Loop 
			End If
			
			edrs.MoveNext()
		Loop 
		
		
		rsest.Close()
		dbestconn.Close()
		edrs.Close()
		eddbconn.Close()
		
		
		findrecordEI()
		eirs.Fields(5).Value = DefaultDSId
		eirs.Update()
		eirs.Close()
		eirsdbconn.Close()
		Me.MSHFlexGrid2.Cols = 10
		Me.MSHFlexGrid2.Rows = 2
		Me.MSHFlexGrid2.FixedRows = 1
		If asm_hrlyrate Then
			stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
			MSHFlexGrid2.FormatString = stra
		Else
			stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax"
			MSHFlexGrid2.FormatString = stra
		End If
		set_cols() 'sets up flexgrid2 OK
		open_AssemblyDetail()
		If Not (edrs.BOF And edrs.EOF) Then edrs.MoveFirst()
		inta = 2
		
		Do Until edrs.EOF
			MSHFlexGrid2.AddItem(CStr(inta - 1))
			MSHFlexGrid2.set_TextMatrix(inta, 0, edrs.Fields(0).Value)
			If Not IsDbNull(edrs.Fields(3).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 1, edrs.Fields(3).Value)
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 1, " ")
			End If
			If IsDbNull(edrs.Fields(4).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 2, " ")
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 2, edrs.Fields(4).Value)
			End If
			If IsDbNull(edrs.Fields(5).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 3, " ")
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 3, edrs.Fields(5).Value)
			End If
			If IsDbNull(edrs.Fields(6).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 4, 0)
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 4, edrs.Fields(6).Value)
			End If
			If IsDbNull(edrs.Fields(7).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 5, 0)
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 5, edrs.Fields(7).Value)
			End If
			If IsDbNull(edrs.Fields(8).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 6, 0)
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 6, edrs.Fields(8).Value)
			End If
			If IsDbNull(edrs.Fields(9).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 7, 0)
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 7, edrs.Fields(9).Value)
			End If
			If IsDbNull(edrs.Fields(10).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 8, 0)
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 8, edrs.Fields(10).Value)
			End If
			If IsDbNull(edrs.Fields(11).Value) Then
				MSHFlexGrid2.set_TextMatrix(inta, 9, " ")
			Else
				MSHFlexGrid2.set_TextMatrix(inta, 9, edrs.Fields(11).Value)
			End If
			inta = inta + 1
			edrs.MoveNext()
		Loop 
		
		close_AssemblyDetail()
		recaculate_flexgridTotals()
		intx = MSHFlexGrid2.Rows - 1
		For a = 2 To intx 'make the Cost/unit column dollars
			If MSHFlexGrid2.get_TextMatrix(a, 4) <> "" Then
				MSHFlexGrid2.set_TextMatrix(a, 4, FormatCurrency(MSHFlexGrid2.get_TextMatrix(a, 4), 4, TriState.True, TriState.True, TriState.True))
			End If
			If MSHFlexGrid2.get_TextMatrix(a, 7) <> "" Then
				MSHFlexGrid2.set_TextMatrix(a, 7, FormatCurrency(MSHFlexGrid2.get_TextMatrix(a, 7), 2, TriState.True, TriState.True, TriState.True))
			End If
		Next 
		
		' The resale label and black caption set here replace the red cost caption from the other
		' handler.
		pricing = "resale"
		Me.FlexGridFrame.ForeColor = System.Drawing.Color.Black
		Me.FlexGridFrame.Text = "DataSource = -> " & datapath & "               Resale Prices"
		Me.Cursor = System.Windows.Forms.Cursors.Arrow
		
	End Sub
End Class
