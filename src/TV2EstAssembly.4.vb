' Lets a user double-click a part node in the tree of estimate items to copy the matching item row
' into the EstAssemblyDetail table, append it to the grid on the EstAssemblyDetail form, and show
' its values in the text boxes. The double-click handler calls get_node_key on the node's tag,
' then rebuilds a composite key for each item row and compares it with node_key. The form shares
' datasrcstr, the connections and the recordsets across these routines, and the handler closes all
' of them before it returns. A separate routine adds three columns to an older items table, and
' the focus and mouse handlers lock the input boxes and open the context menu.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class TV2EstAssembly
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Label used as a busy indicator: its back colour is switched to an OLE colour while the item
	''' scan runs and reset to the system Control colour afterwards.
	''' </summary>
	Public WithEvents Shape1 As System.Windows.Forms.Label
	
	Private Sub TreeView1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TreeView1.DoubleClick
		
		
		' nodex is the node chosen elsewhere on the form; without one there is nothing to look up.
		If nodex Is Nothing Then
			Exit Sub
		End If
		str3 = nodex.Tag
		get_node_key(str3) 'get specfic zero level _zero and 1st level
		' Only tags starting with "part" trigger the database lookup; other nodes fall through to
		' refill a few text boxes from whatever datasrcstr already holds.
		If VB.Left(nodex.Tag, 4) = "part" Then 
			strx = nodex.Name
			stry = nodex.Text
			' Closing first lets the connection be reopened even if an earlier call left it open.
			If eddbconn.State = ADODB.ObjectStateEnum.adStateOpen Then
				eddbconn.Close()
			End If
			eddbconn.Open(dftprovstring & dftopenstring)
			edrs.Open("select * from [EstAssemblyDetail]", eddbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
			' datasrcstr is resized to the field count of rsest, so field indexes below map
			' directly to array indexes.
			open_rsest() : inta = rsest.Fields.Count : ReDim datasrcstr(inta)
			
			Shape1.BackColor = System.Drawing.ColorTranslator.FromOle(65280) : Shape1.Refresh()
			Beep() : rsest.MoveFirst()
			' Rows with a null field 3 are skipped. For the rest, nulls in fields 13 to 15 become
			' "_", and a null field 16 turns fields 16 to 18 into "_", so the key always has ten
			' parts.
			Do While Not rsest.EOF
				
'UPGRADE_WARNING: Use of Null/IsNull() detected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
				If IsDbNull(rsest.Fields(3).Value) Then
				Else
					
'UPGRADE_WARNING: Use of Null/IsNull() detected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					If Not IsDbNull(rsest.Fields(13).Value) Then
						strc = rsest.Fields(13).Value
					Else : strc = "_"
					End If
'UPGRADE_WARNING: Use of Null/IsNull() detected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					If Not IsDbNull(rsest.Fields(14).Value) Then
						strd = rsest.Fields(14).Value
					Else : strd = "_"
					End If
'UPGRADE_WARNING: Use of Null/IsNull() detected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					If Not IsDbNull(rsest.Fields(15).Value) Then
						str2 = rsest.Fields(15).Value
					Else : str2 = "_"
					End If
'UPGRADE_WARNING: Use of Null/IsNull() detected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					If Not IsDbNull(rsest.Fields(16).Value) Then
						stre = rsest.Fields(16).Value : strg = rsest.Fields(17).Value : strf = rsest.Fields(18).Value
					Else : stre = "_" : strg = "_" : strf = "_"
					End If

					' The key is fields 8, 0, 3, 9 and 13 to 18 joined by underscores, in that
					' order.
					stra = rsest.Fields(8).Value & "_" & _
					rsest.Fields(0).Value & "_" & rsest.Fields(3).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
					' The first matching row wins because this branch ends with Exit Sub, so later
					' rows are never examined.
					If node_key = stra Then
						For a = 0 To rsest.Fields.Count - 1
							If IsDbNull(rsest.Fields(a).Value) Then
								' Null fields are stored as 0, which is why the boxes below blank
								' out a "0".
								datasrcstr(a) = 0
							Else
								datasrcstr(a) = rsest.Fields(a).Value
							End If
						Next a
						
						Dim Maxrw As Short
						Maxrw = EstAssemblyDetail.MSHFlexGrid2.Rows
						Dim Maxid As Short
						' The new detail id is the grid's row count minus one. For example, 4 rows
						' give id 3, and AddItem appends the new row at index 4, which is Maxrw,
						' so its cells are written there.
						Maxid = Maxrw - 1
						
						edrs.AddNew()
						edrs.Fields(0).Value = Maxid
						edrs.Fields(1).Value = datasrcstr(1)
						edrs.Fields(2).Value = datasrcstr(2)
						edrs.Fields(4).Value = datasrcstr(3)
						edrs.Fields(5).Value = datasrcstr(4)
						' The stored cost is the material cost raised by the markup percent in
						' field 12: cost 10 and markup 20 give 10 + 10 * 0.2 = 12.
						edrs.Fields(6).Value = datasrcstr(5) + datasrcstr(5) * (datasrcstr(12) / 100)
						edrs.Fields(7).Value = datasrcstr(6)
						edrs.Fields(8).Value = datasrcstr(7)
						edrs.Fields(12).Value = datasrcstr(8)
						edrs.Fields(13).Value = datasrcstr(9)
						edrs.Fields(14).Value = datasrcstr(10)
						edrs.Fields(16).Value = datasrcstr(12) 'markup
						' Field 17 takes EAId from the form state; fields 3, 9 to 11 and 15 are
						' not set here.
						edrs.Fields(17).Value = EAId
						edrs.Update()
						EstAssemblyDetail.MSHFlexGrid2.AddItem(Maxid)
						' Grid columns 2 to 6 show stored fields 4 to 8, so column 4 shows the
						' marked-up cost rather than the raw one.
						EstAssemblyDetail.MSHFlexGrid2.Set_TextMatrix(Maxrw, 2, edrs.Fields(4).Value)
						EstAssemblyDetail.MSHFlexGrid2.Set_TextMatrix(Maxrw, 3, edrs.Fields(5).Value)
						EstAssemblyDetail.MSHFlexGrid2.Set_TextMatrix(Maxrw, 4, edrs.Fields(6).Value)
						EstAssemblyDetail.MSHFlexGrid2.Set_TextMatrix(Maxrw, 5, edrs.Fields(7).Value)
						EstAssemblyDetail.MSHFlexGrid2.Set_TextMatrix(Maxrw, 6, edrs.Fields(8).Value)
						EstAssemblyDetail.MSHFlexGrid2.Refresh()
						edrs.Close()
						eddbconn.Close()
						
						
						' The shared objects are all closed before leaving, since the next
						' double-click reopens them.
						rsest.Close() : dbestconn.Close()
						nodex = Nothing
						Shape1.BackColor = System.Drawing.SystemColors.Control : Shape1.Refresh()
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
			' Reached only when no row matched the key, so nothing was added.
			edrs.Close()
			eddbconn.Close()
			rsest.Close() : dbestconn.Close()
		End If
		
		' This tail runs for non-part nodes and for unmatched parts, filling four boxes from
		' datasrcstr as an earlier lookup left it.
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
	End Sub
	
	''' <summary>
	''' Brings the items table at datapath to 19 fields: a 16-field table gets GroupNumber,
	''' GroupName and GroupTag added, 19 is accepted as is, and any other count only raises a
	''' message.
	''' </summary>
	Private Sub datasource_update()
		' Any error shows its description and then jumps to ChkTables, so the closing steps run on
		' both paths.
		On Error GoTo err
		If dbestconn.State = ADODB.ObjectStateEnum.adStateOpen Then
			dbestconn.Close()
		End If
		If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
			dbestconn.Open((dftprovstring) & "Data Source=" & datapath)
		End If
		If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
			rsest.Close()
		End If
		rsest.Open("select * from items", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		
		inta = rsest.Fields.Count
		If inta = 16 Then
			If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
				rsest.Close()
			End If
			' Each ALTER is sent through rsest.Open, and the state check before the next one
			' closes the recordset only if the command left it open.
			rsest.Open("Alter Table items Add Column GroupNumber Integer ", dbestconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
			
			If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
				rsest.Close()
			End If
			rsest.Open("Alter Table items Add Column GroupName Text(35) ", dbestconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
			
			If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
				rsest.Close()
			End If
			rsest.Open("Alter Table items Add Column GroupTag Integer ", dbestconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
		ElseIf inta <> 19 Then 
			MsgBox("Unreconized Data Format")
		End If
ChkTables: 
		If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
			rsest.Close()
		End If
		If dbestconn.State = ADODB.ObjectStateEnum.adStateOpen Then
			dbestconn.Close()
		End If
		
		Exit Sub
err: 
		MsgBox(Err.Description)
		GoTo ChkTables
	End Sub
	
	''' <summary>
	''' Focusing the tree makes seven item text boxes read-only.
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
	
	Private Sub TreeView1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseDown
		' Dividing MouseButtons by &H100000 gives the VB6 codes Left 1, Right 2, Middle 4.
		' Dividing ModifierKeys by &H10000 gives Shift 1, Ctrl 2, Alt 4.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
		Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
	End Sub
	
	Private Sub TreeView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseUp
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
		Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
		
		' Button 2 is the right button, so releasing a right-click opens the context menu.
		If Button = 2 Then
			ContextMenuStrip1.Show()
		End If
	End Sub
	
End Class
