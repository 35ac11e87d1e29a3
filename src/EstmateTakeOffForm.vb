' Edit-menu handlers for the take-off grid that keep the on-screen MSHFlexGrid2 in step with the
' job's detail recordset edrs. Grid row 0 is the header and row 1 stays blank, so the detail
' record numbered n in field 0 shows on grid row n+1. Delete and insert-before change the
' recordset, renumber field 0 and then rebuild the whole grid from the recordset, while append
' adds one grid row and one record without a rebuild. Cut copies a row to the clipboard, sets the
' shared cutvar flag and then runs the delete handler, which reads and resets that flag.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.Drawing

Partial Friend Class EstmateTakeOffForm
Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enabled together with EditPaste once copy or cut has put a row on the clipboard.
    ''' </summary>
    Public WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Set by the delete, insert, copy and cut handlers to the grid row they act on.
    ''' </summary>
    Dim cellRow As Integer

    ''' <summary>
    ''' Deletes the selected grid rows from edrs after confirmation, removes any assembly or section
    ''' info rows they refer to, renumbers the remaining records and reloads the grid.
    ''' </summary>
    Public Sub EditDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditDelete.Click

        Dim last As Integer
        Dim first As Integer

        ' The scroll position is saved so that the rebuilt grid can be scrolled back to the same
        ' place.
        Dim topr As Short

        topr = MSHFlexGrid2.TopRow

        currow = MSHFlexGrid2.RowSel
        cellRow = currow

        ' The selection can be dragged either way, so first and last are ordered before use.
        If MSHFlexGrid2.Row < MSHFlexGrid2.RowSel Then
            first = MSHFlexGrid2.Row
            last = MSHFlexGrid2.RowSel
        Else
            first = MSHFlexGrid2.RowSel
            last = MSHFlexGrid2.Row
        End If
        ' A selection that reaches the header or the blank row 1 is ignored, and cutvar is cleared
        ' so that a refused cut does not make a later delete ask "Cut Row".
        If first < 2 Then
            cutvar = False
            Exit Sub
        Else
        End If
        ' cutvar is set only by EditCut, which has already reduced the selection to one row, so
        ' only the single-row "Cut" prompt is needed.
        If cutvar = True Then
            stra = CStr(MsgBox("Cut Row " + CStr(first - 1) + vbCr + vbCr + "Are You Sure?", MsgBoxStyle.YesNo, "Example Estimator"))
            cutvar = False
            If stra = vbNo Then
                Exit Sub
            End If
        Else
            If last = first Then
                stra = CStr(MsgBox("Delete Row " + CStr(first - 1) + vbCr + vbCr + "Are You Sure?", MsgBoxStyle.YesNo, "Example Estimator"))
                If stra = vbNo Then
                    Exit Sub
                End If
            Else
                stra = CStr(MsgBox("Delete Rows " + CStr(first - 1) + " Thru " + CStr(last - 1) + vbCr + vbCr + "Are You Sure?", MsgBoxStyle.YesNo, "Example Estimator"))
                If stra = vbNo Then
                    Exit Sub
                End If
            End If
        End If
        'delete row if Assembly
        open_()


        ' Grid row a holds record number a-1, and each pass scans the whole recordset for it. No
        ' renumbering happens inside this loop, so later matches stay valid; selecting grid rows 3
        ' to 4 deletes records 2 and 3.
        For a = first To last
            edrs.MoveFirst()
            Do While edrs.EOF = False
                If a - 1 = edrs.Fields(0).Value Then
                    If IsDBNull(edrs.Fields(4).Value) = False Then
                        stra = edrs.Fields(4).Value
                        ' An "ASM:" description also removes the EstAsmInfo row with that name for
                        ' this job. Quotes are doubled so the name stays a valid SQL literal.
                        If InStr(stra, "ASM:") Then
                            If aidbconn.State = 0 Then aidbconn.Open(dftprovstring + dftopenstring)
                            If airs.State = 1 Then airs.Close()
                            airs.Open("select * from EstAsmInfo Where Name = '" + Replace(stra, "'", "''") + "' and jobid = " + CStr(jobidnumber), aidbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                            stra = airs.Fields(0).Value

                            airs.Delete()
                            airs.Update()
                            airs.Close()
                            aidbconn.Close()

                        End If
                        ' A "SEC:" description removes the matching SectionInfo row in the same
                        ' way.
                        If InStr(stra, "SEC:") Then
                            If aidbconn.State = 0 Then aidbconn.Open(dftprovstring + dftopenstring)
                            If airs.State = 1 Then airs.Close()
                            airs.Open("select * from SectionInfo Where Name = '" + Replace(stra, "'", "''") + "' and jobid = " + CStr(jobidnumber), aidbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                            stra = airs.Fields(0).Value

                            airs.Delete()
                            airs.Update()
                            airs.Close()
                            aidbconn.Close()

                        End If

                    End If
                    ' The detail record itself is deleted whether or not it had a companion row.
                    edrs.Delete()
                    edrs.Update()
                End If
                edrs.MoveNext()
            Loop
        Next
        close_()

        'if last row gone need to do this
        open_()
        ' BOF on the reopened recordset means no detail records are left, so the grid is reset and
        ' the totals are recalculated over an empty grid.
        If edrs.BOF Then
            MSHFlexGrid2.Clear()
            close_()
            ' Only the cleared header and blank rows stay, and the totals go blank.
            MSHFlexGrid2.Rows = 2
            recaculate_flexgridTotals()
            Exit Sub
        Else
        End If

        ' Closes the gaps that the deletions left, numbering from 1 in the order the recordset
        ' returns records. Remaining records 1, 4, 5 become 1, 2, 3 and so line up with grid rows
        ' 2, 3, 4 again.
        d = 1
        edrs.MoveFirst()
        Do While edrs.EOF = False
            edrs.Fields(0).Value = d
            d = d + 1
            edrs.MoveNext()
        Loop
        close_()

        ' Setting Rows to 2 drops every data row and leaves the header and the blank row, so each
        ' AddItem below appends from grid row 2 onward.
        MSHFlexGrid2.Cols = 10
        MSHFlexGrid2.Rows = 2
        MSHFlexGrid2.FixedRows = 1

        ' hrlyrate picks the caption of column 5. In FormatString, '|' separates columns and '<'
        ' and '>' set left or right alignment.
        If hrlyrate = True Then
            stra = ("|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax")
            MSHFlexGrid2.FormatString = stra
        Else
            stra = ("|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax")
            MSHFlexGrid2.FormatString = stra
        End If
        set_cols()
        open_()
        edrs.MoveFirst()
        inta = 2
        ' Column 0 gets the record number and columns 1 to 9 get fields 3 to 11. Null text columns
        ' show a space and null numeric columns show 0.
        Do While edrs.EOF = False
            MSHFlexGrid2.AddItem(CStr(inta - 1))
            MSHFlexGrid2.set_TextMatrix(inta, 0, CStr(edrs.Fields(0).Value))

            If IsDBNull(edrs.Fields(3).Value) = False Then
                MSHFlexGrid2.set_TextMatrix(inta, 1, CStr(edrs.Fields(3).Value))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 1, " ")
            End If

            If IsDBNull(edrs.Fields(4).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 2, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 2, CStr(edrs.Fields(4).Value))
            End If

            If IsDBNull(edrs.Fields(5).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 3, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 3, CStr(edrs.Fields(5).Value))
            End If

            If IsDBNull(edrs.Fields(6).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 4, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 4, CStr(edrs.Fields(6).Value))
            End If

            If IsDBNull(edrs.Fields(7).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 5, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 5, CStr(edrs.Fields(7).Value))
            End If
            If IsDBNull(edrs.Fields(8).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 6, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 6, CStr(edrs.Fields(8).Value))
            End If
            If IsDBNull(edrs.Fields(9).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 7, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 7, CStr(edrs.Fields(9).Value))
            End If
            If IsDBNull(edrs.Fields(10).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 8, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 8, CStr(edrs.Fields(10).Value))
            End If
            If IsDBNull(edrs.Fields(11).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 9, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 9, CStr(edrs.Fields(11).Value))
            End If

            inta = inta + 1
            edrs.MoveNext()
        Loop

        close_()
        recaculate_flexgridTotals()
        'position the cursor
        If MSHFlexGrid2.Rows <= currow Then
            currow = MSHFlexGrid2.Rows - 1
        End If
        MSHFlexGrid2.Row = currow
        MSHFlexGrid2.TopRow = topr
        MSHFlexGrid2.Focus()

        'Translate the OLE color value to a .NET color
        MSHFlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF80)


    End Sub
	''' <summary>
	''' Inserts a blank detail record either after the last row (append) or before the selected row,
	''' keeping field 0 numbering contiguous.
	''' </summary>
	Public Sub EditInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditInsert.Click
        Dim first As Short
        Dim last As Short
        Dim cntr As Short
        Dim topr As Short

        topr = MSHFlexGrid2.TopRow

        first = MSHFlexGrid2.RowSel
        ' The index of the last grid row equals the record number that an appended row will get.
        last = MSHFlexGrid2.Rows - 1
        ln = MSHFlexGrid2.Row
        'if empty add rowS = 1
        If first < 2 Then
            If first = 1 Then
                'add row
                stra = CStr(MsgBox("Insert Row?", MsgBoxStyle.YesNo, "Example Estimator"))
                If stra = vbNo Then Exit Sub
            Else
                Exit Sub
            End If
        Else
            cellRow = first
            If first = last Then
                stra = CStr(MsgBox("Insert Row After Row " + CStr(first - 1) + " ?", MsgBoxStyle.YesNo, "Example Estimator"))
                If stra = vbNo Then Exit Sub
            End If
        End If

        'Append
        If first < 2 Or first = last Then 'insert after
            ln = last
            MSHFlexGrid2.AddItem(CStr(ln))

            open_EstDetail()
            edrs.AddNew()
            edrs.Fields(0).Value = last
            edrs.Fields(6).Value = 0
            edrs.Fields(7).Value = 0
            edrs.Fields(8).Value = 0
            edrs.Fields(9).Value = 0
            edrs.Fields(10).Value = 0
            edrs.Fields(11).Value = 0
            edrs.Fields(17).Value = jobidnumber
            edrs.Update()
            close_EstDetail()

            Exit Sub
        Else
            'Append before

            stra = CStr(MsgBox("Insert Row Before Row " + CStr(first - 1) + " ?", MsgBoxStyle.YesNo, "Example Estimator"))
            If stra = vbNo Then Exit Sub

            findrecord()

            ' Finds the record numbered first, steps back to record first-1, then renumbers it and
            ' every record after it one higher. Selecting grid row 3 (record 2) turns records 2,
            ' 3, 4 into 3, 4, 5 and frees number 2. This depends on the recordset order following
            ' field 0, and ADO saves each changed row when the cursor moves off it.
            edrs.MoveFirst()
            Do While edrs.EOF = False
                If edrs.Fields(0).Value = first Then
                    edrs.MovePrevious()
                    cntr = edrs.Fields(0).Value
                    Do While edrs.EOF = False
                        edrs.Fields(0).Value = cntr + 1
                        cntr = cntr + 1
                        edrs.MoveNext()
                    Loop
                    ' Calling MoveNext at EOF raises an error, so the cursor steps back to the
                    ' last record and the outer MoveNext then ends the scan.
                    edrs.MovePrevious()
                End If

                edrs.MoveNext()
            Loop

            close_EstDetail()

            open_EstDetail()
            edrs.AddNew()
            ' The new record takes the freed number first-1, so it appears on grid row first.
            edrs.Fields(0).Value = first - 1
            edrs.Fields(6).Value = 0
            edrs.Fields(7).Value = 0
            edrs.Fields(8).Value = 0
            edrs.Fields(9).Value = 0
            edrs.Fields(10).Value = 0
            edrs.Fields(11).Value = 0
            edrs.Fields(17).Value = jobidnumber

            edrs.Update(, )
            close_EstDetail()
        End If


        'reload flexgrid
        MSHFlexGrid2.Cols = 10
        MSHFlexGrid2.Rows = 2
        MSHFlexGrid2.FixedRows = 1
        If hrlyrate = True Then
            stra = ("|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax")
            MSHFlexGrid2.FormatString = stra
        Else
            stra = ("|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax")
            MSHFlexGrid2.FormatString = stra
        End If
        set_cols()
        open_EstDetail()
        edrs.MoveFirst()
        inta = 2
        Do While edrs.EOF = False
            MSHFlexGrid2.AddItem(CStr(inta - 1))
            MSHFlexGrid2.set_TextMatrix(inta, 0, CStr(edrs.Fields(0).Value))
            ' Unlike the reload in EditDelete, null text fields leave their cells untouched, and
            ' those cells are already empty after the rebuild.
            If IsDBNull(edrs.Fields(3).Value) = False Then
                MSHFlexGrid2.set_TextMatrix(inta, 1, CStr(edrs.Fields(3).Value))
            Else
            End If
            If IsDBNull(edrs.Fields(4).Value) Then
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 2, CStr(edrs.Fields(4).Value))
            End If
            If IsDBNull(edrs.Fields(5).Value) Then
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 3, CStr(edrs.Fields(5).Value))
            End If
            If IsDBNull(edrs.Fields(6).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 4, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 4, CStr(edrs.Fields(6).Value))
            End If
            If IsDBNull(edrs.Fields(7).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 5, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 5, CStr(edrs.Fields(7).Value))
            End If
            If IsDBNull(edrs.Fields(8).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 6, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 6, CStr(edrs.Fields(8).Value))
            End If
            If IsDBNull(edrs.Fields(9).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 7, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 7, CStr(edrs.Fields(9).Value))
            End If
            If IsDBNull(edrs.Fields(10).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 8, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 8, CStr(edrs.Fields(10).Value))
            End If
            If IsDBNull(edrs.Fields(11).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 9, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 9, CStr(edrs.Fields(11).Value))
            End If
            inta = inta + 1
            edrs.MoveNext()
        Loop

        close_EstDetail()
        recaculate_flexgridTotals()
        'position the cursor
        MSHFlexGrid2.Row = first
        MSHFlexGrid2.TopRow = topr
        MSHFlexGrid2.Focus()

        'Translate the OLE color value to a .NET color
        MSHFlexGrid2.CellBackColor = ColorTranslator.FromOle(&HFFFF80)

    End Sub
	''' <summary>
	''' Blanks the text of the selected block of cells in the grid only; edrs is not changed. A For
	''' limit is evaluated once, so reusing a for the column end does not change the row range.
	''' </summary>
	Private Sub EditClear_Click()
		Dim r As Short
		Dim c As Short
		Dim a As Short
		Dim b As Short
		
		r = MSHFlexGrid2.Row
		a = MSHFlexGrid2.RowSel
		
		For b = r To a
			c = MSHFlexGrid2.Col
			a = MSHFlexGrid2.ColSel
			
			For c = c To a
				MSHFlexGrid2.set_TextMatrix(b, c, "")
			Next 
		Next 
		
		
	End Sub
    ''' <summary>
    ''' Copies the current row's cells 1 to 9 to the clipboard and enables the paste items. Assembly
    ''' and section rows are refused with an error sound.
    ''' </summary>
    Public Sub EditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditCopy.Click
        Dim clipText As String

        'cut copy dont use asm or sect
        cellRow = MSHFlexGrid2.Row
        cellCol = MSHFlexGrid2.Col
        stra = MSHFlexGrid2.get_TextMatrix(cellRow, 2)

        If InStr(stra, "ASM:") Then
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)
            Exit Sub
        End If
        If InStr(stra, "SEC:") Then
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)
            Exit Sub
        End If

        ' The selection is reduced to the current row, and column 0 (the record number) is left
        ' out. Clip then returns the selected cells as tab-separated text.
        MSHFlexGrid2.RowSel = MSHFlexGrid2.Row
        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.ColSel = 9
        clipText = MSHFlexGrid2.Clip
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(clipText)

        EditPaste.Enabled = True
        ToolStripMenuItem4.Enabled = True

    End Sub
    ''' <summary>
    ''' Cut is copy followed by delete. If the user answers No at the delete prompt, the row stays
    ''' in place but the clipboard already holds its text and paste is enabled.
    ''' </summary>
    Public Sub EditCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditCut.Click
        Dim clipText As String

        'To cut the entire detail line "Edit->Cut Line" use the Edit/Delete Row command.
        cellRow = MSHFlexGrid2.Row
        cellCol = MSHFlexGrid2.Col
        stra = MSHFlexGrid2.get_TextMatrix(cellRow, 2)

        If InStr(stra, "ASM:") Then
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)
            Exit Sub
        End If
        If InStr(stra, "SEC:") Then
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)
            Exit Sub
        End If

        MSHFlexGrid2.RowSel = MSHFlexGrid2.Row
        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.ColSel = 9
        ' Set before the delete call so that EditDelete_Click shows the "Cut Row" prompt and then
        ' resets the flag.
        cutvar = True
        clipText = MSHFlexGrid2.Clip
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(clipText)

        ' RowSel was set equal to Row above, so the delete handler sees exactly one row.
        EditDelete_Click(EditDelete, New System.EventArgs())
        EditPaste.Enabled = True
        ToolStripMenuItem4.Enabled = True

    End Sub

End Class
