' Loads the database record behind the selected tree node and shows its fields on the form,
' choosing the lookup by the prefix of the node's Tag: category, group, subcategory or part. Each
' lookup helper leaves its rows in rsest. The handler copies the fields into datasrcstr, fills the
' text boxes from fixed field indexes, then calls close_rsest. The shared variables nodex1 and
' prevnode1 keep the current node and the last expanded category across selections. Collapsing a
' node whose Tag starts with "mdb" is cancelled.
Option Strict Off
Option Explicit On
Partial Friend Class TV2Assemblys
    Inherits System.Windows.Forms.Form

    Public WithEvents TreeView1 As System.Windows.Forms.TreeView
	
	Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim parentnode1 As System.Windows.Forms.TreeNode
		
		' Selection events can arrive without a node; nothing is loaded then.
		If e.Node Is Nothing Then Exit Sub
		
		sourcenode1 = e.Node
		
		Call cleartext()
		
		
		nodeselected1 = e.Node
		
		nodex1 = e.Node
		
		If Microsoft.VisualBasic.Left(e.Node.Tag, 3) = "mdb" Then
			
			
		End If
		
		' For category nodes only, the previously opened category is collapsed so one category
		' stays expanded; the very first selection just records itself as prevnode1.
		If Microsoft.VisualBasic.Left(e.Node.Tag, 8) = "category" Then
			
			On Error GoTo err_sub1
			If prevnode1 Is Nothing Then
				prevnode1 = e.Node
			End If
			If prevnode1 Is e.Node = False Then
				prevnode1.Collapse()
			End If
		Else
			' Every non-category tag skips the category load and is tested below.
			GoTo L1
		End If

' Besides the category path, the error handler resumes here on error 91, so a null reference in a
' later branch falls back to a category load.
L0: 
		nodex1 = e.Node
		prevnode1 = e.Node

		Call open_category(nodex1.Tag)
		ReDim datasrcstr(rsest.Fields.Count)
		With rsest

			For a = 0 To .Fields.Count - 1

				' Null fields become 0 so the Text assignments below receive "0" instead of
				' DBNull.
				If IsDBNull(.Fields(a).Value) Then
					datasrcstr(a) = 0
				Else
					datasrcstr(a) = .Fields(a).Value
				End If

			Next a

		End With

		Call cleartext()

		Text1.Text = datasrcstr(8)
		nodex1.Expand()
		SectionName.Text = datasrcstr(9)
		close_rsest()

	
		
		Exit Sub
L1: 
		
		If Microsoft.VisualBasic.Left(nodex1.Tag, 5) = "group" Then
			
			On Error GoTo err_sub1
			
			strx = nodex1.Tag
			stry = nodex1.Text
			
			Call open_group(nodex1.Tag)
			
			ReDim datasrcstr(rsest.Fields.Count)
			With rsest
				
				For a2 = 0 To .Fields.Count - 1
					
					If IsDBNull(.Fields(a2).Value) Then
						datasrcstr(a2) = 0
					Else
						datasrcstr(a2) = .Fields(a2).Value
					End If
					
				Next a2
				
			End With
			
			Call cleartext()
			
			Me.Text1.Text = datasrcstr(8)
			Me.SectionName.Text = datasrcstr(9)
			' A non-null field 16 marks a record whose label is shown in TextBox1; for groups the
			' node text is used.
			If IsDBNull(rsest.Fields(16).Value) = False Then
				Me.TextBox1.Text = nodex1.Text
			Else
				Me.TextBox1.Text = ""
			End If
			Me.Text2.Text = ""

			close_rsest()
			nodex1.EnsureVisible()
			close_rsest()
			nodex1.Expand()
			
			Exit Sub
		End If
			
		If Microsoft.VisualBasic.Left(nodex1.Tag, 11) = "subcategory" Then
			
			
			On Error GoTo err_sub1
			
			
			parentnode1 = nodex1.Parent
			
			
			' The subcategory record comes from a different lookup depending on whether its parent
			' is a category or a group; a root node has no Parent, and the resulting error 91 goes
			' to L0.
			If Microsoft.VisualBasic.Left(parentnode1.Tag, 8) = "category" Then
				
				Call open_subcategory(nodex1.Tag)
				
			ElseIf Microsoft.VisualBasic.Left(parentnode1.Tag, 5) = "group" Then 
				
				
				Call open_group(parentnode1.Tag)
				Call open_group_subcategory(nodex1)
				
			End If
			
			strx = nodex1.Tag
			stry = nodex1.Text
			
			ReDim datasrcstr(rsest.Fields.Count)
			With rsest
				
				For a2 = 0 To .Fields.Count - 1
					
					If IsDBNull(.Fields(a2).Value) Then
						datasrcstr(a2) = 0
					Else
						datasrcstr(a2) = .Fields(a2).Value
					End If
					
				Next a2
				
			End With
			
			Call cleartext()
			
			Me.Text1.Text = datasrcstr(8)
			Me.SectionName.Text = datasrcstr(9)
			If IsDBNull(rsest.Fields(16).Value) = False Then
				Me.TextBox1.Text = rsest.Fields(17).Value
			Else
				Me.TextBox1.Text = ""
			End If
			Me.Text2.Text = datasrcstr(14)
			
			close_rsest()
			nodex1.EnsureVisible()
			
			close_rsest()
			nodex1.Expand()
			
			
			Exit Sub
			
		End If
			
			
		If Microsoft.VisualBasic.Left(nodex1.Tag, 4) = "part" Then
			
			On Error GoTo err_sub1
			
			' The node_key compared in the loop below is matched against a key rebuilt from each
			' row.
			Call get_node_key(nodex1.Tag)
			
			
			Call open_category(nodex1.Tag)
			
			With rsest
				
				.MoveFirst()
				Do Until .EOF = True
					
					' Rows with a null field 3 are never candidates.
					If IsDBNull(.Fields(3).Value) Then
					Else
						
						If IsDBNull(.Fields(16).Value) = False Then
							stre = .Fields(16).Value
						Else
							stre = "_"
						End If
						
						If IsDBNull(.Fields(17).Value) = False Then
							strg = .Fields(17).Value
						Else
							strg = "_"
						End If
						
						If IsDBNull(.Fields(18).Value) = False Then
							strf = .Fields(18).Value
						Else
							strf = "_"
						End If
						
						If IsDBNull(.Fields(13).Value) = False Then
							strc = .Fields(13).Value
						Else
							strc = "_"
						End If
						
						If IsDBNull(.Fields(14).Value) = False Then
							strd = .Fields(14).Value
						Else
							strd = "_"
						End If
						
						If IsDBNull(.Fields(15).Value) = False Then
							str2 = .Fields(15).Value
						Else
							str2 = "_"
						End If
						
						' The key joins fields 8, 0, 3, 9, 13, 14, 15, 16, 17, 18 with
						' underscores, using "_" for nulls; with 8="A", 0="1", 3="B", 9="S" and
						' the rest null it is "A_1_B_S" followed by twelve underscores.
						stra = .Fields(8).Value & "_" & .Fields(0).Value & "_" & .Fields(3).Value & "_" & .Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
						
						If node_key = stra Then
							
							For a1 = 0 To .Fields.Count - 1
								
								If IsDBNull(.Fields(a1).Value) Then
									datasrcstr(a1) = 0
								Else
									datasrcstr(a1) = .Fields(a1).Value
								End If
								
							Next a1
							
							Me._txtMfr_1.Text = datasrcstr(1)
							Me._txtCatalogno_1.Text = datasrcstr(2)
							Me._txtDescription_1.Text = datasrcstr(3)
							Me._txtUnit_1.Text = datasrcstr(4)
							Me._txtMatcost_1.Text = datasrcstr(5)
							Me._txtLabrate_1.Text = datasrcstr(6)
							Me._txtTax_1.Text = datasrcstr(7)
							Me.Text1.Text = datasrcstr(8)
							Me.SectionName.Text = datasrcstr(9)
							If IsDBNull(.Fields(16).Value) = False Then
								Me.TextBox1.Text = datasrcstr(17)
							Else
								Me.TextBox1.Text = ""
							End If
							Me._txtmarkup_1.Text = datasrcstr(12)
							If IsDBNull(.Fields(14).Value) = False Then
								Me.Text2.Text = .Fields(14).Value
							Else
								Me.Text2.Text = ""
							End If
							
							' The first matching row wins; the recordset is closed before leaving
							' the loop.
							close_rsest()
							
							TreeView1.SelectedNode = nodex1
							
							nodex1.EnsureVisible()
							
							If _txtmarkup_1.Text <> "" And _txtmarkup_1.Text <> "0" Then
								If _txtMatcost_1.Text <> "" And _txtMatcost_1.Text <> "0" Then
									TextBox2.Visible = True
									Label22.Visible = True
									' Sell price is cost plus markup percent: cost 200 with markup
									' 15 gives 200 + 30 = 230.
									TextBox2.Text = CDbl(_txtMatcost_1.Text) + (CDbl(_txtMatcost_1.Text) * (CDbl(_txtmarkup_1.Text) / 100))
								End If
							Else
								TextBox2.Text = ""
								TextBox2.Visible = False
								Label22.Visible = False
							End If
							
							close_rsest()
							
							Exit Sub
							
						End If
						
					End If
					
					.MoveNext()
					
				Loop 
				
			End With
			
		End If
L6: 
		
		
		Exit Sub
		
' Error 91 retries as a category load, 35601 continues with the next statement, and any other
' error is shown before exiting through L6.
err_sub1: 
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Select Case Err.Number
			
			Case 91
				Resume L0
			Case 35601
				Resume Next
			Case Else
				MsgBox(Err.Description)
				Resume L6
		End Select
		
	End Sub
	
	Private Sub TreeView1_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeCollapse
		
		' The database root node always stays expanded.
		If Microsoft.VisualBasic.Left(e.Node.Tag, 3) = "mdb" Then
			
			e.Cancel = True
			Exit Sub
			
			
		End If

	End Sub
End Class
