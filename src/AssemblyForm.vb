' Edits an assembly's line items, which are shown in a hierarchical flex grid and stored in the
' edrs recordset, through delete, insert, cut, copy and clear commands. Grid row 0 is the header
' and row 1 a blank row, so grid row n shows the record whose field 0 is n - 1, and each handler
' converts between the two with that offset. Delete and insert-before change the table, keep field
' 0 numbered without gaps, rebuild the whole grid from the recordset and recalculate the totals.
' Appending at the end adds one grid row and one record without a rebuild. Cut sets the shared
' cutvar flag and then runs delete, which reads and clears that flag.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class AssemblyForm
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Holds the grid row at the selection end when a delete or insert starts; these handlers only
	''' write it.
	''' </summary>
	Dim cellRow As Integer
	''' <summary>
	''' Holds the assembly id: delete converts it with CShort, which throws on non-numeric text, and
	''' every new record stores this text in field 17.
	''' </summary>
	Public WithEvents IdNumber As System.Windows.Forms.TextBox
	''' <summary>
	''' From row 2 on, grid row n shows record n - 1, so selecting grid rows 3 to 4 refers to
	''' records 2 and 3.
	''' </summary>
	Public WithEvents MSHFlexGrid2 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
	Public WithEvents EditPaste As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents EditDelete As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Deletes the selected rows after a confirmation, and deletes any linked assembly or section
    ''' rows with them. It then renumbers the records, rebuilds the grid and tries to put the view
    ''' and selection back where they were.
    ''' </summary>
    Sub EditDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditDelete.Click, ToolStripMenuItem8.Click
        Dim grr As Short
        Dim sta, stb As Integer
        Dim b As Short
        grr = MSHFlexGrid2.TopRow
        b = MSHFlexGrid2.RowSel()
        cellRow = b
        ' Orders the two selection ends, so a selection dragged upward covers the same range as
        ' one dragged downward.
        If MSHFlexGrid2.Row < MSHFlexGrid2.RowSel Then
            sta = MSHFlexGrid2.Row
            stb = MSHFlexGrid2.RowSel
        Else
            sta = MSHFlexGrid2.RowSel
            stb = MSHFlexGrid2.Row
        End If
        ' Rows 0 and 1 hold no record, so nothing is deleted, and cutvar is cleared so a later
        ' plain delete is not worded as a cut.
        If sta < 2 Then
            cutvar = False
            Exit Sub
        End If
        ' cutvar is True only when EditCut_Click called this handler, so the prompt reads "Cut"
        ' and the flag is cleared at once.
        If cutvar Then
            stra = MsgBox("Cut Row " & sta - 1 & vbCr & vbCr & "Are You Sure?", MsgBoxStyle.YesNo, "Contoso Business Tools")
            cutvar = False
            If stra = vbNo Then Exit Sub

        ElseIf sta = stb Then
            stra = MsgBox("Delete Row " & sta - 1 & vbCr & vbCr & "Are You Sure?", MsgBoxStyle.YesNo, "Contoso Business Tools")
            If stra = vbNo Then Exit Sub
        Else

            stra = MsgBox("Delete Rows " & sta - 1 & " Thru " & stb - 1 & vbCr & vbCr & "Are You Sure?", MsgBoxStyle.YesNo, "Contoso Business Tools")
            If stra = vbNo Then Exit Sub
        End If
		inty = CShort(IdNumber.Text)
		Call open_()
		' For each grid row a, the recordset is scanned from the start for record a - 1, so each
		' selected row costs one full pass.
		For a = sta To stb
			edrs.MoveFirst()
			Do Until edrs.EOF
				If (a - 1) = edrs.Fields(0).Value Then
                    If Not IsDBNull(edrs.Fields(4).Value) Then
                        stra = edrs.Fields(4).Value
                        ' A description containing "ASM:" marks a nested assembly, so its
                        ' EstAsmInfo row for the current job is deleted too. Doubling single
                        ' quotes keeps the name a valid SQL string literal.
                        If InStr(stra, "ASM:") Then
                            If aidbconn.State = ADODB.ObjectStateEnum.adStateClosed Then aidbconn.Open(dftprovstring & dftopenstring)
                            If airs.State = ADODB.ObjectStateEnum.adStateOpen Then airs.Close()
                            airs.Open("select * from EstAsmInfo Where Name = '" & Replace(stra, "'", "''") & "' and jobid = " & jobidnumber, aidbconn, ADODB.CursorTypeEnum.adOpenStatic, _
                                        ADODB.LockTypeEnum.adLockOptimistic)
                            stra = airs.Fields(0).Value
                            airs.Delete(ADODB.AffectEnum.adAffectCurrent)
                            airs.Update()
                            airs.Close()
                        End If
                        ' Same cleanup for a "SEC:" description, this time against SectionInfo.
                        If InStr(stra, "SEC:") Then
                            If aidbconn.State = ADODB.ObjectStateEnum.adStateClosed Then aidbconn.Open(dftprovstring & dftopenstring)
                            If airs.State = ADODB.ObjectStateEnum.adStateOpen Then airs.Close()
                            airs.Open("select * from SectionInfo Where Name = '" & Replace(stra, "'", "''") & "' and jobid = " & jobidnumber, aidbconn, ADODB.CursorTypeEnum.adOpenStatic, _
                                        ADODB.LockTypeEnum.adLockOptimistic)
                            stra = airs.Fields(0).Value
                            airs.Delete(ADODB.AffectEnum.adAffectCurrent)
                            airs.Update()
                            airs.Close()
                        End If
                    End If
                    ' The current record is deleted and the scan continues with MoveNext, so a
                    ' second record with the same number would also be deleted.
                    edrs.Delete(ADODB.AffectEnum.adAffectCurrent)
                    edrs.Update()
                End If
                edrs.MoveNext()
            Loop
        Next a
        Call close_()

        Call open_()
        ' If the assembly now has no records, the grid is cut back to the header and blank row, the
        ' totals are recalculated, and the renumbering and rebuild are skipped.
        If edrs.BOF Then
            MSHFlexGrid2.Rows = 2
            Call close_()
            Call recaculate_flexgridTotals()
            Exit Sub
        End If
        ' Closes the numbering gap: after record 3 of 1,2,3,4,5 is deleted, the records become
        ' 1,2,3,4 in recordset order, which restores the grid-row-minus-one mapping.
        d = 1
        edrs.MoveFirst()
        Do Until edrs.EOF
            edrs.Fields(0).Value = d
            d = d + 1
            edrs.MoveNext()
        Loop
        Call close_()
        ' The rebuild cuts the grid back to the header and blank row. Column 5's header depends on
        ' asm_hrlyrate.
        MSHFlexGrid2.Cols = 10
        MSHFlexGrid2.Rows = 2
        MSHFlexGrid2.FixedRows = 1
        If asm_hrlyrate Then
            stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
            MSHFlexGrid2.FormatString = stra
        Else
            stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax"
            MSHFlexGrid2.FormatString = stra
        End If
        Call set_cols()
        Call open_()
        edrs.MoveFirst()
        inta = 2
        ' Field mapping: field 0 goes to column 0, fields 3 to 5 (quantity, description, unit) to
        ' columns 1 to 3, fields 6 to 10 to columns 4 to 8, and field 11 to column 9.
        Do Until edrs.EOF
            MSHFlexGrid2.AddItem(inta - 1)
            MSHFlexGrid2.set_TextMatrix(inta, 0, edrs.Fields(0).Value)
            If Not IsDBNull(edrs.Fields(3).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 1, edrs.Fields(3).Value)
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 1, " ")
            End If
            If IsDBNull(edrs.Fields(4).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 2, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 2, edrs.Fields(4).Value)
            End If
            If IsDBNull(edrs.Fields(5).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 3, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 3, edrs.Fields(5).Value)
            End If
            ' Null numeric fields show 0, while null text fields and field 11 show a single space.
            If IsDBNull(edrs.Fields(6).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 4, 0)
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 4, edrs.Fields(6).Value)
            End If
            If IsDBNull(edrs.Fields(7).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 5, 0)
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 5, edrs.Fields(7).Value)
            End If
            If IsDBNull(edrs.Fields(8).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 6, 0)
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 6, edrs.Fields(8).Value)
            End If
            If IsDBNull(edrs.Fields(9).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 7, 0)
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 7, edrs.Fields(9).Value)
            End If
            If IsDBNull(edrs.Fields(10).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 8, 0)
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 8, edrs.Fields(10).Value)
            End If
            If IsDBNull(edrs.Fields(11).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 9, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 9, edrs.Fields(11).Value)
            End If
            inta = inta + 1
            edrs.MoveNext()
        Loop
        Call close_()
        Call recaculate_flexgridTotals()
        ' When the deleted rows were at the end, the saved row can lie past the grid. For example,
        ' b = 5 with 4 rows left becomes row 3.
        If MSHFlexGrid2.Rows <= b Then
            b = MSHFlexGrid2.Rows - 1
        End If
        MSHFlexGrid2.Row = b
        MSHFlexGrid2.TopRow = grr
        MSHFlexGrid2.Focus()
        ' Colours the restored current cell.
        MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
    End Sub
    ''' <summary>
    ''' Inserts a blank line item before the selected row, or appends one at the end. Only the
    ''' insert-before path rebuilds the grid.
    ''' </summary>
    Sub EditInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditInsert.Click, ToolStripMenuItem7.Click
        Dim grr As Short
        Dim lrrow, lastrow As Short
        Dim b, c As Short
        grr = MSHFlexGrid2.TopRow
        b = MSHFlexGrid2.RowSel
        lastrow = MSHFlexGrid2.Rows - 1
        c = MSHFlexGrid2.Row
        cellRow = b
        ' The header row exits without asking. The blank row 1 asks for confirmation and then
        ' takes the append path below.
        If b < 2 Then
            If b <> 1 Then Exit Sub
            stra = MsgBox("Insert Row?", MsgBoxStyle.YesNo, "Contoso Business Tools")
            If stra = vbNo Then Exit Sub
        ElseIf b = lastrow Then
            stra = MsgBox("Insert Row After Row " & b - 1 & " ?", MsgBoxStyle.YesNo, "Contoso Business Tools")
            If stra = vbNo Then Exit Sub
        Else
            stra = MsgBox("Insert Row Before Row " & b - 1 & " ?", MsgBoxStyle.YesNo, "Contoso Business Tools")
            If stra = vbNo Then Exit Sub
            ' The records are renumbered from b - 1 upward to free number b - 1 for the new
            ' record.
            Call findrecord()
            edrs.MoveFirst()
            Do Until edrs.EOF
				' Trace for records 1 to 5 with b = 3: the scan finds record 3, steps back to
				' record 2, and renumbers 2,3,4,5 as 3,4,5,6.
				If edrs.Fields(0).Value = b Then
					edrs.MovePrevious()
					lrrow = edrs.Fields(0).Value
					Do Until edrs.EOF
                        edrs.Fields(0).Value = lrrow + 1
                        lrrow = lrrow + 1
                        edrs.MoveNext()
                    Loop
                    ' Steps back from EOF onto the last record, so the outer MoveNext ends the
                    ' scan.
                    edrs.MovePrevious()
                End If
                edrs.MoveNext()
            Loop
            FileClose()
            Call open_()
            ' The new record takes the freed number b - 1, with all numeric fields set to 0 and
            ' linked to the assembly through field 17.
            edrs.AddNew()
            edrs.Fields(0).Value = b - 1
            edrs.Fields(6).Value = 0
            edrs.Fields(7).Value = 0
            edrs.Fields(8).Value = 0
            edrs.Fields(9).Value = 0
            edrs.Fields(10).Value = 0
            edrs.Fields(11).Value = 0
            edrs.Fields(17).Value = IdNumber.Text
            edrs.Update()
            FileClose()
            MSHFlexGrid2.Cols = 10
            MSHFlexGrid2.Rows = 2
            MSHFlexGrid2.FixedRows = 1
            If asm_hrlyrate Then
                stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
                MSHFlexGrid2.FormatString = stra
            Else
                stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax"
                MSHFlexGrid2.FormatString = stra
            End If
            Call set_cols()
            Call open_()
            edrs.MoveFirst()
            inta = 2
			Do Until edrs.EOF
				MSHFlexGrid2.AddItem(inta - 1)
				MSHFlexGrid2.set_TextMatrix(inta, 0, edrs.Fields(0).Value)
				' Unlike the rebuild in delete, null quantity, description and unit fields leave
				' their cells empty rather than a space.
				If Not IsDBNull(edrs.Fields(3).Value) Then MSHFlexGrid2.set_TextMatrix(inta, 1, edrs.Fields(3).Value)
				If IsDBNull(edrs.Fields(4).Value) Then
				Else : MSHFlexGrid2.set_TextMatrix(inta, 2, edrs.Fields(4).Value)
				End If
				If IsDBNull(edrs.Fields(5).Value) Then
				Else : MSHFlexGrid2.set_TextMatrix(inta, 3, edrs.Fields(5).Value)
				End If
				If IsDBNull(edrs.Fields(6).Value) Then
					MSHFlexGrid2.set_TextMatrix(inta, 4, 0)
				Else : MSHFlexGrid2.set_TextMatrix(inta, 4, edrs.Fields(6).Value)
				End If
				If IsDBNull(edrs.Fields(7).Value) Then
					MSHFlexGrid2.set_TextMatrix(inta, 5, 0)
				Else : MSHFlexGrid2.set_TextMatrix(inta, 5, edrs.Fields(7).Value)
				End If
				If IsDBNull(edrs.Fields(8).Value) Then
					MSHFlexGrid2.set_TextMatrix(inta, 6, 0)
				Else : MSHFlexGrid2.set_TextMatrix(inta, 6, edrs.Fields(8).Value)
				End If
				If IsDBNull(edrs.Fields(9).Value) Then
					MSHFlexGrid2.set_TextMatrix(inta, 7, 0)
				Else : MSHFlexGrid2.set_TextMatrix(inta, 7, edrs.Fields(9).Value)
				End If
				If IsDBNull(edrs.Fields(10).Value) Then
					MSHFlexGrid2.set_TextMatrix(inta, 8, 0)
				Else : MSHFlexGrid2.set_TextMatrix(inta, 8, edrs.Fields(10).Value)
				End If
				If IsDBNull(edrs.Fields(11).Value) Then
					MSHFlexGrid2.set_TextMatrix(inta, 9, " ")
				Else : MSHFlexGrid2.set_TextMatrix(inta, 9, edrs.Fields(11).Value)
				End If
				inta = inta + 1
				edrs.MoveNext()
			Loop
			FileClose()
			Call recaculate_flexgridTotals()
			' After the rebuild the new record sits at grid row b, so it becomes the selected row.
			MSHFlexGrid2.Row = b
			MSHFlexGrid2.TopRow = grr
			MSHFlexGrid2.Focus()
			MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
			Exit Sub
		End If
        ' For example, with 5 grid rows (header, blank, records 1 to 3), lastrow is 4, so grid row
        ' 5 shows 4 and the record gets number 4. The other cells stay empty and totals are not
        ' recalculated.
        c = lastrow
        MSHFlexGrid2.AddItem(c)
        Call open_()
        edrs.AddNew()
        edrs.Fields(0).Value = lastrow
        edrs.Fields(6).Value = 0
        edrs.Fields(7).Value = 0
        edrs.Fields(8).Value = 0
        edrs.Fields(9).Value = 0
        edrs.Fields(10).Value = 0
        edrs.Fields(11).Value = 0
        edrs.Fields(17).Value = IdNumber.Text
        edrs.Update()
        FileClose()
	End Sub
    ''' <summary>
    ''' Clears only the grid text in the selected rectangle. The recordset is not changed.
    ''' </summary>
    Private Sub EditClear_Click()
        Dim sta, stb, stc As Short
        stc = MSHFlexGrid2.Row
        ' A For loop with the default step does not run when the end is below the start, so a
        ' selection made upward clears nothing.
        For sta = stc To MSHFlexGrid2.RowSel
            For stb = MSHFlexGrid2.Col To MSHFlexGrid2.ColSel
                MSHFlexGrid2.set_TextMatrix(sta, stb, "")
            Next stb
        Next sta
    End Sub
    ''' <summary>
    ''' Copies the current row's data columns, excluding the row number in column 0, to the
    ''' clipboard and enables both paste commands.
    ''' </summary>
    Sub EditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditCopy.Click, ToolStripMenuItem4.Click
        MSHFlexGrid2.RowSel = MSHFlexGrid2.Row
        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.ColSel = 9
        Dim stra As String
        ' Clip returns the selected cells as tab-separated text.
        stra = MSHFlexGrid2.Clip()
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(stra)
        EditPaste.Enabled = True
        ToolStripMenuItem5.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the current row like copy does, then deletes it through the delete handler with
    ''' cutvar set.
    ''' </summary>
    Sub EditCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditCut.Click, ToolStripMenuItem3.Click

        MSHFlexGrid2.RowSel = MSHFlexGrid2.Row
        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.ColSel = 9
        cutvar = True
        Dim stra As String
        stra = MSHFlexGrid2.Clip()
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(stra)
        ' RowSel equals Row here, so delete sees a single row and shows the "Cut Row" prompt.
        EditDelete_Click(EditDelete, New System.EventArgs())
        ' Paste is enabled even if the deletion is declined, because the row's text is already on
        ' the clipboard.
        EditPaste.Enabled = True
        ToolStripMenuItem5.Enabled = True
    End Sub


End Class
