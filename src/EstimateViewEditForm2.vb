Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic


Imports ADODB

Partial Friend Class EstimateViewEditForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The second paste menu item. EditPaste_Click handles its Click, the form load disables it,
    ''' and copy and cut enable it; in this file it is always switched together with EditPaste.
    ''' </summary>
    Public WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Grid row that the cell editor, paste, copy and cut work on. hidecelleditor writes the edited
    ''' text to (cellRow, cellCol), and CellEditor_Leave looks for the record whose Tag is cellRow -
    ''' 1, so this must still hold the edited row when the editor closes.
    ''' </summary>
    Dim cellRow As Integer

    ''' <summary>
    ''' Deletes the selected lines (or the one line being cut, once EditCut_Click has set cutvar)
    ''' from EstimateDetail, together with any assembly or section row they name. It then renumbers
    ''' the remaining Tags and rebuilds the grid, keeping the scroll position. Row and RowSel can
    ''' come in either order, so they are sorted into startrow and endrow. Example: Row 5 and RowSel
    ''' 3 give startrow 3 and endrow 5, the prompt "Delete Rows 2 Thru 4", and the records with Tags
    ''' 2, 3 and 4 are removed.
    ''' </summary>
    Public Sub EditDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditDelete.Click, ToolStripMenuItem26.Click
        Dim startrow As Integer
        Dim endrow As Integer
        Dim intinactiverow As Short
        ' TopRow is kept so the grid can scroll back to the same place after the rebuild.
        intinactiverow = MSHFlexGrid2.TopRow
        ' currow is the row reselected at the end; it is clamped below if the deletion made the
        ' grid shorter.
        currow = MSHFlexGrid2.RowSel
        cellRow = currow

        If MSHFlexGrid2.Row < MSHFlexGrid2.RowSel Then
            startrow = MSHFlexGrid2.Row
            endrow = MSHFlexGrid2.RowSel
        Else
            startrow = MSHFlexGrid2.RowSel
            endrow = MSHFlexGrid2.Row
        End If

        ' Rows 0 and 1 carry no line. cutvar is cleared here too, so a refused cut does not make
        ' the next delete ask as a cut.
        If startrow < 2 Then
            cutvar = False
            Exit Sub
        End If

        ' A cut covers only its own row, because EditCut_Click sets RowSel to Row, so its prompt
        ' names one row. cutvar is cleared whether or not the user agrees.
        If cutvar = True Then

            stra = MsgBox("Cut Row " & CStr(startrow - 1) & vbCr & vbCr & "Are You Sure?", MsgBoxStyle.YesNo, "Contoso Tools")
            cutvar = False
            If stra = vbNo Then
                Exit Sub
            End If
        ElseIf startrow = endrow Then
            stra = MsgBox("Delete Row " & CStr(startrow - 1) & vbCr & vbCr & "Are You Sure?", MsgBoxStyle.YesNo, "Contoso Tools")

            If stra = vbNo Then
                Exit Sub
            End If

        Else
            stra = MsgBox("Delete Rows " & CStr(startrow - 1) & " Thru " & CStr(endrow - 1) & vbCr & vbCr & "Are You Sure?", MsgBoxStyle.YesNo, "Contoso Tools")
            If stra = vbNo Then
                Exit Sub
            End If
        End If

        ' edrs is opened here and closed after the loop, then reopened so the renumbering reads
        ' only the records that are left.
        open_EstimateDetail()

        'delete rows from detail
        For a = startrow To endrow
            ' Tags still hold their old values during this loop, so for each selected grid row a,
            ' the whole recordset is scanned for Tag a - 1.
            edrs.MoveFirst()
            Do While edrs.EOF <> True
                If (a - 1) = edrs.Fields(0).Value Then
                    If Not IsDBNull(edrs.Fields(4).Value) Then
                        'get section/assembly name
                        stra = edrs.Fields(4).Value
                        ' A description containing ASM: or SEC: marks an assembly or section line.
                        ' Its EstAsmInfo or SectionInfo row for this job, looked up by that exact
                        ' name, is deleted before the line itself.
                        If InStr(stra, "ASM:") Then
                            If aidbconn.State = 1 Then aidbconn.Close()
                            aidbconn.Open(dftprovstring & dftopenstring)
                            If airs.State = 1 Then airs.Close()
                            airs.Open("select * from EstAsmInfo Where Name = '" & Replace(stra, "'", "''") & "' and jobid = " & CStr(jobidnumber), aidbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
                            ' When no matching row exists, the jump goes straight to deleting the
                            ' detail line, so a line whose assembly row is already gone can still
                            ' be removed.
                            If airs.BOF = True Then
                                airs.Close()
                                aidbconn.Close()
                                GoTo leaveEstAsmInfofromEstimateDetail
                            End If
                            ' Only the first row found with that name and job id is deleted.
                            stra = airs.Fields(0).Value
                            airs.Delete(AffectEnum.adAffectCurrent)
                            airs.Update()
                            airs.Close()
                            aidbconn.Close()
                        End If
                        If InStr(stra, "SEC:") Then
                            If aidbconn.State = 1 Then aidbconn.Close()
                            aidbconn.Open(dftprovstring & dftopenstring)
                            If airs.State = 1 Then airs.Close()
                            airs.Open("select * from SectionInfo Where Name = '" & Replace(stra, "'", "''") & "' and jobid = " & CStr(jobidnumber), aidbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
                            If airs.BOF = True Then
                                airs.Close()
                                aidbconn.Close()
                                GoTo leaveEstAsmInfofromEstimateDetail
                            End If
                            stra = airs.Fields(0).Value
                            airs.Delete(AffectEnum.adAffectCurrent)
                            airs.Update()
                            airs.Close()

                            aidbconn.Close()
                        End If
                    End If
leaveEstAsmInfofromEstimateDetail:
                    ' The detail line is deleted whether or not it named an assembly or section;
                    ' the MoveNext that follows steps past the removed record.
                    edrs.Delete(AffectEnum.adAffectCurrent)
                    edrs.Update()

                End If
                edrs.MoveNext()
            Loop
        Next a
        close_EstimateDetail()
        'update rows
        open_EstimateDetail()

        ' With every line deleted, the grid is cut back to the header and blank row, the totals are
        ' recalculated, and the method ends.
        If edrs.BOF = True Then
            MSHFlexGrid2.Rows = 2
            close_EstimateDetail()
            recaculate_flexgridTotals()
            Exit Sub
        End If
        ' The remaining records, read in Tag order, are given Tags 1, 2, 3 and so on, closing the
        ' gaps left by the deletion; for example, Tags 1, 5 and 6 become 1, 2 and 3.
        d = 1
        edrs.MoveFirst()
        Do While edrs.EOF <> True
            edrs.Fields(0).Value = d
            d = d + 1
            edrs.MoveNext()
        Loop
        ' The rebuild cuts the grid back to the header and blank row and refills it from the
        ' renumbered records, so grid row k + 1 again shows Tag k.
        close_EstimateDetail()
        'reset grid

        MSHFlexGrid2.Cols = 10
        MSHFlexGrid2.Rows = 2
        MSHFlexGrid2.FixedRows = 1
        If hrlyrate = True Then
            stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
            MSHFlexGrid2.FormatString = stra
        Else
            stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax"
            MSHFlexGrid2.FormatString = stra
        End If
        ' set_cols runs after FormatString so its fixed widths replace the widths FormatString
        ' sets from the header text.
        set_cols()
        open_EstimateDetail()

        edrs.MoveFirst()
        inta = 2
        Do While edrs.EOF <> True
            ' AddItem appends at index inta because rows 0 and 1 already exist. Column 0 is then
            ' overwritten with the stored Tag.
            MSHFlexGrid2.AddItem(CStr(inta - 1))
            MSHFlexGrid2.set_TextMatrix(inta, 0, CStr(edrs.Fields(0).Value))
            ' In this rebuild, empty text fields show a space and empty amounts show 0, except a
            ' missing tax total, which shows a space.
            If Not IsDBNull(edrs.Fields(3).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 1, CStr(edrs.Fields(3).Value))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 1, " ")
            End If


            If IsDBNull(edrs.Fields(4).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 2, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 2, CStr(edrs.Fields(4).Value))
            End If
            'hold unit name
            If IsDBNull(edrs.Fields(5).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 3, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 3, CStr(edrs.Fields(5).Value))
            End If
            'unit_material_price

            If IsDBNull(edrs.Fields(6).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 4, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 4, CStr(edrs.Fields(6).Value))
            End If

            'labor_units /hrlyrate
            'hold labor_unit
            If IsDBNull(edrs.Fields(7).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 5, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 5, CStr(edrs.Fields(7).Value))
            End If

            'tax_percent
            If IsDBNull(edrs.Fields(8).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 6, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 6, CStr(edrs.Fields(8).Value))
            End If
            'total_material
            'hold total_material
            If IsDBNull(edrs.Fields(9).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 7, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 7, CStr(edrs.Fields(9).Value))
            End If

            'total_labor
            If IsDBNull(edrs.Fields(10).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 8, CStr(0))
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 8, CStr(edrs.Fields(10).Value))
            End If

            'total_tax
            If IsDBNull(edrs.Fields(11).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 9, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 9, CStr(edrs.Fields(11).Value))
            End If

            inta = inta + 1
            edrs.MoveNext()
        Loop
        close_EstimateDetail()
        ' The totals are worked out from the rebuilt grid, which also rewrites the job's stored
        ' total.
        recaculate_flexgridTotals()

        ' Example: with five lines on rows 2 to 6 (Rows 7), deleting rows 5 and 6 leaves Rows at
        ' 5, so a currow of 6 becomes 4, the new last line.
        If MSHFlexGrid2.Rows <= currow Then
            currow = MSHFlexGrid2.Rows - 1
        End If

        MSHFlexGrid2.Row = currow
        MSHFlexGrid2.TopRow = intinactiverow
        MSHFlexGrid2.Focus()
        ' The current cell gets the same marking colour that MSHFlexGrid2_Enter gives it.
        MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)

    End Sub
    ''' <summary>
    ''' Adds a blank line. Selecting the blank row 1 or the last line appends one after the last
    ''' line; selecting any other line inserts one before it and moves the Tags from that line
    ''' onward up by one. Each new line starts with every amount at 0 and the job id in field 17.
    ''' </summary>
    Public Sub EditInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditInsert.Click, ToolStripMenuItem25.Click
        Dim maxer As Short
        Dim intloopcnt As Short
        Dim intinactiverow As Short
        intinactiverow = MSHFlexGrid2.TopRow
        currow = MSHFlexGrid2.RowSel
        ' maxer is the last grid row index. With lines on rows 2 to 4 it is 4, and the appended
        ' line gets Tag 4 on grid row 5, which keeps row = Tag + 1.
        maxer = MSHFlexGrid2.Rows - 1
        ln = MSHFlexGrid2.Row
        ' Row 0 is the header and does nothing; row 1 is the blank row, and selecting it asks
        ' whether to append.
        If currow < 2 Then
            If currow = 1 Then
                stra = MsgBox("Insert Row?", MsgBoxStyle.YesNo, "Contoso Tools")
                If stra = vbNo Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Else
            cellRow = currow
            ' Only the last line is asked about here; a middle line is asked about further on,
            ' just before the renumbering.
            If currow = maxer Then
                stra = MsgBox("Insert Row After Row " & CStr(currow - 1) & " ?", MsgBoxStyle.YesNo, "Contoso Tools")
                If stra = vbNo Then
                    Exit Sub
                End If
            End If
        End If

        '''add row beneath last row in grid
        If currow = maxer Or currow = 1 Then
            ' The grid row is added directly instead of rebuilding the grid, because appending
            ' moves no other line; column 0 shows the new Tag.
            ln = maxer
            MSHFlexGrid2.AddItem(CStr(ln))
            open_EstimateDetail()

            edrs.AddNew()

            ' With an empty grid maxer is 1, so the first line gets Tag 1 on grid row 2.
            edrs.Fields(0).Value = maxer

            edrs.Fields(6).Value = 0

            edrs.Fields(7).Value = 0
            edrs.Fields(8).Value = 0
            edrs.Fields(9).Value = 0
            edrs.Fields(10).Value = 0
            edrs.Fields(11).Value = 0

            'projectid
            edrs.Fields(17).Value = jobidnumber

            ' Update writes the new line at once. Its other grid cells stay empty until the grid
            ' is next filled.
            edrs.Update()

            close_EstimateDetail()

            Exit Sub
        Else

            stra = MsgBox("Insert Row Before Row " & CStr(currow - 1) & " ?", MsgBoxStyle.YesNo, "Contoso Tools")
            If stra = vbNo Then
                Exit Sub
            End If

            'find matching estimatedetail record
            findrecord()

            'insert the row
            edrs.MoveFirst()
            ' On reaching the record with Tag currow (the line after the selected one), the cursor
            ' steps back to the selected line, Tag currow - 1, and gives each record from there to
            ' the end its old Tag plus one. Example: selecting grid row 4 among Tags 1 to 5 turns
            ' Tags 3, 4 and 5 into 4, 5 and 6, leaving Tag 3 free.
            Do While edrs.EOF <> True
                If edrs.Fields(0).Value = currow Then

                    ' This relies on the Tags being contiguous and in order, so that the record
                    ' just before Tag currow is the selected line.
                    edrs.MovePrevious()

                    intloopcnt = edrs.Fields(0).Value

                    Do While edrs.EOF <> True
                        edrs.Fields(0).Value = intloopcnt + 1
                        intloopcnt = intloopcnt + 1
                        edrs.MoveNext()
                    Loop
                    ' After the inner loop the cursor is at EOF; stepping back onto the last
                    ' record lets the outer MoveNext end the outer loop instead of moving past the
                    ' end.
                    edrs.MovePrevious()
                End If
                edrs.MoveNext()
            Loop

            close_EstimateDetail()
            'here insert row
            open_EstimateDetail()
            edrs.AddNew()
            ' The new record takes the freed Tag currow - 1, so after the rebuild it sits on the
            ' selected grid row and the selected line moves down one.
            edrs.Fields(0).Value = currow - 1

            edrs.Fields(6).Value = 0
            edrs.Fields(7).Value = 0
            edrs.Fields(8).Value = 0
            edrs.Fields(9).Value = 0
            edrs.Fields(10).Value = 0
            edrs.Fields(11).Value = 0


            'projectid
            edrs.Fields(17).Value = jobidnumber

            edrs.Update()

            close_EstimateDetail()
            'reset grid

            MSHFlexGrid2.Cols = 10
            MSHFlexGrid2.Rows = 2
            MSHFlexGrid2.FixedRows = 1
            If hrlyrate = True Then
                stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
                MSHFlexGrid2.FormatString = stra
            Else
                stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax"
                MSHFlexGrid2.FormatString = stra
            End If
            MSHFlexGrid2.FormatString = stra
            set_cols()
            open_EstimateDetail()

            edrs.MoveFirst()
            inta = 2
            Do While edrs.EOF <> True
                MSHFlexGrid2.AddItem(CStr(inta - 1))
                ' Unlike the rebuild in EditDelete_Click, empty quantity, description and unit
                ' cells are left empty here rather than given a space.
                MSHFlexGrid2.set_TextMatrix(inta, 0, CStr(edrs.Fields(0).Value))
                If Not IsDBNull(edrs.Fields(3).Value) Then
                    MSHFlexGrid2.set_TextMatrix(inta, 1, CStr(edrs.Fields(3).Value))
                End If

                If IsDBNull(edrs.Fields(4).Value) Then
                Else
                    MSHFlexGrid2.set_TextMatrix(inta, 2, CStr(edrs.Fields(4).Value))
                End If
                'hold unit name
                If IsDBNull(edrs.Fields(5).Value) Then
                Else
                    MSHFlexGrid2.set_TextMatrix(inta, 3, CStr(edrs.Fields(5).Value))
                End If

                'unit_material_price
                If IsDBNull(edrs.Fields(6).Value) Then
                    MSHFlexGrid2.set_TextMatrix(inta, 4, CStr(0))
                Else
                    MSHFlexGrid2.set_TextMatrix(inta, 4, CStr(edrs.Fields(6).Value))
                End If

                'labor_units /hrlyrate
                If IsDBNull(edrs.Fields(7).Value) Then
                    MSHFlexGrid2.set_TextMatrix(inta, 5, CStr(0))
                Else
                    MSHFlexGrid2.set_TextMatrix(inta, 5, CStr(edrs.Fields(7).Value))
                End If
                'tax_percent
                If IsDBNull(edrs.Fields(8).Value) Then
                    MSHFlexGrid2.set_TextMatrix(inta, 6, CStr(0))
                Else
                    MSHFlexGrid2.set_TextMatrix(inta, 6, CStr(edrs.Fields(8).Value))
                End If

                'total_material
                If IsDBNull(edrs.Fields(9).Value) Then
                    MSHFlexGrid2.set_TextMatrix(inta, 7, CStr(0))
                Else
                    MSHFlexGrid2.set_TextMatrix(inta, 7, CStr(edrs.Fields(9).Value))
                End If

                'total_labor
                If IsDBNull(edrs.Fields(10).Value) Then
                    MSHFlexGrid2.set_TextMatrix(inta, 8, CStr(0))
                Else
                    MSHFlexGrid2.set_TextMatrix(inta, 8, CStr(edrs.Fields(10).Value))
                End If

                'total_tax
                If IsDBNull(edrs.Fields(11).Value) Then
                    MSHFlexGrid2.set_TextMatrix(inta, 9, " ")
                Else
                    MSHFlexGrid2.set_TextMatrix(inta, 9, CStr(edrs.Fields(11).Value))
                End If

                inta = inta + 1
                edrs.MoveNext()
            Loop
            close_EstimateDetail()
            recaculate_flexgridTotals()

            ' The same row index is reselected, and it now holds the new blank line.
            MSHFlexGrid2.Row = currow
            MSHFlexGrid2.TopRow = intinactiverow
            MSHFlexGrid2.Focus()
            MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)

        End If
    End Sub

    ''' <summary>
    ''' Clears the text of the selected cells in the grid only. The EstimateDetail records and the
    ''' totals are not changed, so the next fill of the grid brings the old values back.
    ''' </summary>
    Private Sub EditClear_Click()
        Dim cols, rows As Short
        For rows = MSHFlexGrid2.Row To MSHFlexGrid2.RowSel
            For cols = MSHFlexGrid2.Col To MSHFlexGrid2.ColSel
                MSHFlexGrid2.set_TextMatrix(rows, cols, "")
            Next
        Next
    End Sub

    ''' <summary>
    ''' Puts the current line's columns 1 to 9 on the clipboard as tab-separated text, which
    ''' EditPaste_Click reads back. Assembly and section lines, recognised by ASM: or SEC: in the
    ''' description, are refused with the system Hand sound.
    ''' </summary>
    Public Sub EditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditCopy.Click, ToolStripMenuItem22.Click
        Dim copytext As String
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

        ' Narrowing the selection to the current row, columns 1 to 9, makes Clip return exactly
        ' nine tab-separated values, the count EditPaste_Click requires.
        MSHFlexGrid2.RowSel = MSHFlexGrid2.Row
        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.ColSel = 9
        copytext = MSHFlexGrid2.Clip
        My.Computer.Clipboard.Clear()

        My.Computer.Clipboard.SetText(copytext)
        EditPaste.Enabled = True
        ToolStripMenuItem23.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the current line the same way EditCopy_Click does, then deletes it through
    ''' EditDelete_Click, where cutvar makes the prompt a "Cut Row" question for this row alone. The
    ''' clipboard is filled before that question, so it keeps the line even if the user answers No.
    ''' </summary>
    Public Sub EditCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditCut.Click, ToolStripMenuItem21.Click
        Dim cuttext As String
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
        ' RowSel is set to Row so EditDelete_Click sees a single row, whatever range was selected
        ' before.
        MSHFlexGrid2.RowSel = MSHFlexGrid2.Row
        cutvar = True

        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.ColSel = 9
        cuttext = MSHFlexGrid2.Clip
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(cuttext)
        stra = cuttext

        EditDelete_Click(EditDelete, New System.EventArgs())
        EditPaste.Enabled = True
        ToolStripMenuItem23.Enabled = True
    End Sub

    ''' <summary>
    ''' Fixed widths for the ten columns, in twips like the grid's other cell measures; column 2,
    ''' the description, is the widest.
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
    ''' Opens edrs, updatable, on the job's detail lines in Tag order, for the renumbering in
    ''' EditInsert_Click.
    ''' </summary>
    Sub findrecord()
        open_EstimateDetail()
    End Sub

    ''' <summary>
    ''' Sums grid columns 7, 8 and 9 from row 2 on into the total boxes. In time mode column 8
    ''' holds labor units, so its sum is priced at labor_rate. With no lines the boxes stay blank.
    ''' The sum is kept as the job's EstTotal (EstimateInfo field 7), which the proposal reads.
    ''' </summary>
    Sub recaculate_flexgridTotals()
        Dim totmat As Double
        Dim totlab As Double
        Dim tottax As Double
        Dim r As Integer
        ' Two rows or fewer means there are no lines, so the boxes are blanked and the stored
        ' total is left untouched.
        If MSHFlexGrid2.Rows <= 2 Then
            TotalMaterials.Text = ""
            TotalLabor.Text = ""
            TotalTax.Text = ""
            txtTotal.Text = ""
            Exit Sub
        End If
        ' Only numeric cells count, so the spaces shown for empty values add nothing.
        For r = 2 To MSHFlexGrid2.Rows - 1
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 7)) Then totmat = totmat + CDbl(MSHFlexGrid2.get_TextMatrix(r, 7))
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 8)) Then totlab = totlab + CDbl(MSHFlexGrid2.get_TextMatrix(r, 8))
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 9)) Then tottax = tottax + CDbl(MSHFlexGrid2.get_TextMatrix(r, 9))
        Next
        ' Example in time mode: column 8 summing to 12 units with labor_rate 45 gives a labor
        ' total of 540. A labor_rate that is not a number leaves the sum unpriced.
        If hrlyrate = False And IsNumeric(labor_rate) Then totlab = totlab * CDbl(labor_rate)
        TotalMaterials.Text = FormatCurrency(totmat, 2)
        TotalLabor.Text = FormatCurrency(totlab, 2)
        TotalTax.Text = FormatCurrency(tottax, 2)
        txtTotal.Text = FormatCurrency(totmat + totlab + tottax, 2)
        ' With no estimate open (jobidnumber 0), the sums are only shown, not stored.
        If jobidnumber <> 0 Then
            open_key(eirs, eirsdbconn, "select * from [EstimateInfo] where [JobId#] = ?", jobidnumber)
            If Not eirs.BOF Then
                ' The unrounded sum is stored, while the boxes show it rounded to two places.
                eirs.Fields(7).Value = totmat + totlab + tottax
                eirs.Update()
            End If
            eirs.Close()
            eirsdbconn.Close()
        End If
    End Sub
    ''' <summary>
    ''' Fills the customer list from CustomerInfo; no estimate is open until one is chosen.
    ''' </summary>
    Private Sub EstimateViewEditForm2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Starting with jobidnumber 0 makes open_estimate clear the job fields, disable everything
        ' that needs an estimate, and fill an empty grid.
        jobidnumber = 0
        ms_open = False
        ' Pricing starts as resale; mnuUpDateCost_Click switches it and the frame caption.
        pricing = "resale"
        EditPaste.Enabled = False
        ToolStripMenuItem23.Enabled = False
        CustomerName.Text = ""
        FlexGridFrame.Text = "DataSource = -> " & datapath
        open_estimate()
        ' The shared connection and recordset may have been left open elsewhere, so the connection
        ' is opened only when it is closed and the recordset is closed before reuse.
        If cidbconn.State = ADODB.ObjectStateEnum.adStateClosed Then cidbconn.Open(dftprovstring & dftopenstring)
        If cirs.State = ADODB.ObjectStateEnum.adStateOpen Then cirs.Close()
        cirs.Open("select * from [CustomerInfo]", cidbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        Do Until cirs.EOF
            ' Field 0 of each CustomerInfo row is what goes into the customer list.
            CustomerName.Items.Add(cirs.Fields(0).Value)
            cirs.MoveNext()
        Loop
        cirs.Close()
        cidbconn.Close()
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Lists the chosen customer's estimates as "JobIdNumber Date" and closes the one shown.
    ''' </summary>
    Public Sub CustomerName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CustomerName.SelectedIndexChanged
        CNS = CustomerName.Text
        List1.Items.Clear()
        ' Clearing jobidnumber and reopening means no estimate is shown until one is picked from
        ' the new list.
        jobidnumber = 0
        open_estimate()
        open_key(cirs, cidbconn, "select * from [EstimateInfo] where CustomerName = ? order by [JobId#]", CNS)
        ' The message is only a notice; the empty list is still shown afterwards.
        If cirs.BOF Then MsgBox("No Estimates Found For " & CNS, MsgBoxStyle.OkOnly, "Contoso Tools")
        Do Until cirs.EOF
            ' Each line starts with the JobId# (field 1), which List1_SelectedIndexChanged reads
            ' back up to the first space, followed by field 2.
            List1.Items.Add(cirs.Fields(1).Value & "          " & cirs.Fields(2).Value)
            cirs.MoveNext()
        Loop
        cirs.Close()
        cidbconn.Close()
    End Sub

    ''' <summary>
    ''' Opens the estimate whose JobId# leads the chosen list line.
    ''' </summary>
    Public Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged, List1.DoubleClick
        If List1.SelectedIndex < 0 Then Exit Sub
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Example: a line beginning "1042" followed by spaces splits to "1042" first, and Val
        ' gives 1042. A line that does not start with a number gives 0, which shows no estimate.
        jobidnumber = Val(Split(List1.Text, " ")(0))
        open_estimate()
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the job fields and labor mode of jobidnumber's EstimateInfo row (blank with no
    ''' estimate), enables what needs an estimate, and fills the grid.
    ''' </summary>
    Sub open_estimate()
        JobName.Text = ""
        JobDescription.Text = ""
        AdditionalJobDescription.Text = ""
        ' Hourly is the default when no EstimateInfo row is found.
        hrlyrate = True
        findrecordEI()
        If Not eirs.BOF Then
            JobName.Text = eirs.Fields(3).Value & ""
            JobDescription.Text = eirs.Fields(4).Value & ""
            AdditionalJobDescription.Text = eirs.Fields(6).Value & ""
            ' Any mode value other than "time", including an empty one, means hourly labor.
            hrlyrate = eirs.Fields(11).Value & "" <> "time"
            ' labor_rate changes only for a time-mode estimate; otherwise it keeps its earlier
            ' value, which the Labor Rate menu text still shows.
            If hrlyrate = False Then labor_rate = eirs.Fields(12).Value & ""
            ' When specify_tax is set, the job's own tax_rate replaces each line's tax percent in
            ' recalculate_EstDetailTotals.
            specify_tax = eirs.Fields(14).Value & "" = "sr"
            tax_rate = eirs.Fields(15).Value & ""
        End If
        ' eirs is closed even when no row was found, since findrecordEI opened it either way.
        eirs.Close()
        close_ei()
        JobId.Text = CStr(jobidnumber)
        ' The two labor-mode items work as a pair, and the rate items show only in time mode.
        mnul1.Checked = hrlyrate
        mnul2.Checked = Not hrlyrate
        mnuSetRate.Visible = Not hrlyrate
        mnuhello.Visible = Not hrlyrate
        mnuhello.Text = "    Labor Rate = " & labor_rate
        ' Every item and control in these two lists is enabled only while an estimate is open.
        For Each item As System.Windows.Forms.ToolStripItem In New System.Windows.Forms.ToolStripItem() {menuedit, mnuUpDatemnu, mnusetup, mnuReports, mnuInsertAssembly, mnuAddSec, mnuNassembly, mnuEAssembly, mnuCustEdit, ToolStripMenuItem9, ToolStripMenuItem10, ToolStripMenuItem2, ToolStripMenuItem3, ToolStripMenuItem4, ToolStripMenuItem5, ToolStripMenuItem6, ToolStripMenuItem11, ToolStripMenuItem12, ToolStripMenuItem8}
            item.Enabled = jobidnumber <> 0
        Next
        For Each ctl As System.Windows.Forms.Control In New System.Windows.Forms.Control() {JobName, JobDescription, AdditionalJobDescription, CheckBox1, MaterialsSelectionButton, AssemblyButton, AddSecButton}
            ctl.Enabled = jobidnumber <> 0
        Next
        ' The grid is filled last, after hrlyrate and labor_rate are set, because its headers and
        ' its totals depend on them.
        fill_estgrid()
    End Sub

    ''' <summary>
    ''' Fills the grid from the job's EstimateDetail lines in Tag order (line k on grid row k + 1)
    ''' and works out the totals. Null text shows a space, a null amount 0.
    ''' </summary>
    Sub fill_estgrid()
        Dim c As Short
        MSHFlexGrid2.Cols = 10
        MSHFlexGrid2.Rows = 2
        MSHFlexGrid2.FixedRows = 1
        ' The fifth column's header and Label6 follow the labor mode: either an hourly rate, or
        ' periods of time at labor_rate per hour.
        If hrlyrate = True Then
            Label6.Text = "Hrly Rate"
            MSHFlexGrid2.FormatString = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
        Else
            Label6.Text = "Periods Of Time  @  " & labor_rate & "/hr"
            MSHFlexGrid2.FormatString = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax"
        End If
        set_cols()
        open_EstimateDetail()
        inta = 2
        Do Until edrs.EOF
            MSHFlexGrid2.AddItem(CStr(inta - 1))
            MSHFlexGrid2.set_TextMatrix(inta, 0, CStr(edrs.Fields(0).Value))
            ' Column c shows field c + 2, so columns 1 to 9 are fields 3 to 11. An empty field
            ' shows 0 in columns 4 to 8 and a space in columns 1 to 3 or 9.
            For c = 1 To 9
                If Not IsDBNull(edrs.Fields(c + 2).Value) Then
                    MSHFlexGrid2.set_TextMatrix(inta, c, CStr(edrs.Fields(c + 2).Value))
                ElseIf c >= 4 And c <= 8 Then
                    MSHFlexGrid2.set_TextMatrix(inta, c, "0")
                Else
                    MSHFlexGrid2.set_TextMatrix(inta, c, " ")
                End If
            Next
            inta = inta + 1
            edrs.MoveNext()
        Loop
        close_EstimateDetail()
        recaculate_flexgridTotals()
    End Sub

    ''' <summary>
    ''' Opens eirs on this job's EstimateInfo row. Callers change its fields, then Update and close
    ''' it (eirs.Close and close_ei).
    ''' </summary>
    Sub findrecordEI()
        ' The query is keyed on jobidnumber; with 0 or an unknown id the recordset is empty (BOF),
        ' which open_estimate checks before reading fields.
        open_key(eirs, eirsdbconn, "select * from [EstimateInfo] where [JobId#] = ?", jobidnumber)
    End Sub

    ''' <summary>
    ''' Leaving any of the job fields saves all three (an empty one as a space). Opening the Reports
    ''' menu leaves the focus where it is, so it saves them too and the reports read what was typed.
    ''' </summary>
    Public Sub JobName_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles JobName.LostFocus, JobDescription.LostFocus, AdditionalJobDescription.LostFocus, mnuReports.Click
        ' With no estimate open there is no row to write to.
        If jobidnumber = 0 Then Exit Sub
        findrecordEI()
        eirs.Fields(3).Value = IIf(JobName.Text = "", " ", JobName.Text)
        eirs.Fields(4).Value = IIf(JobDescription.Text = "", " ", JobDescription.Text)
        eirs.Fields(6).Value = IIf(AdditionalJobDescription.Text = "", " ", AdditionalJobDescription.Text)
        ' All three fields are written on each call, whichever box was left.
        eirs.Update()
        eirs.Close()
        close_ei()
    End Sub

    ''' <summary>
    ''' Same As Billing puts the customer's address lines (CustomerInfo fields 1 to 5) into the job
    ''' name; unticking leaves a space.
    ''' </summary>
    Public Sub CheckBox1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox1.CheckedChanged
        Dim wa As String = " "
        If CheckBox1.Checked = True Then
            ' CNS is the customer picked in CustomerName_SelectedIndexChanged.
            open_key(cirs, cidbconn, "select * from [CustomerInfo] where CustomerName = ?", CNS)
            ' Address fields 1 to 3 go on separate lines, and fields 4 and 5 share the last line,
            ' two spaces apart. With no customer row, the job name becomes a single space.
            If Not cirs.BOF Then wa = cirs.Fields(1).Value & vbCrLf & cirs.Fields(2).Value & vbCrLf & cirs.Fields(3).Value & vbCrLf & cirs.Fields(4).Value & "  " & cirs.Fields(5).Value
            cirs.Close()
            cidbconn.Close()
        End If
        JobName.Text = wa
        ' The change is saved straight away, as if the job name box had lost focus.
        JobName_LostFocus(JobName, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Works out the totals of the current edrs line as the take-off window does: field 9 is
    ''' quantity times price, field 10 quantity times the labor field, field 11 the tax (with
    ''' TaxCode TML also on the labor, priced at labor_rate in time mode).
    ''' </summary>
    Public Sub recalculate_EstDetailTotals()
        ' A line with no quantity is left as it is: nothing is recomputed, written to the grid or
        ' updated.
        If Not IsDBNull(edrs.Fields(3).Value) Then
            ' Example: quantity 10, price 2.5, labor 0.5 and tax 8 give field 9 = 25 and field 10
            ' = 5, which counts labor units in time mode.
            edrs.Fields(9).Value = edrs.Fields(3).Value * edrs.Fields(6).Value
            edrs.Fields(10).Value = edrs.Fields(3).Value * edrs.Fields(7).Value
            Dim labortotal As String
            Dim taxpercent As Object = edrs.Fields(8).Value
            ' When specify_tax is set and tax_rate is numeric, the job rate replaces the line's
            ' own tax percent.
            If specify_tax = True And IsNumeric(tax_rate) Then taxpercent = CDbl(tax_rate)
            ' labortotal is the line's labor priced in money. In time mode the units are
            ' multiplied by labor_rate, so the example with labor_rate 40 gives 10 × 0.5 × 40 =
            ' 200; in hourly mode it is 5.
            If hrlyrate = False Then
                labortotal = edrs.Fields(3).Value * (edrs.Fields(7).Value * labor_rate)
            Else
                labortotal = edrs.Fields(3).Value * (edrs.Fields(7).Value)
            End If
            ' TML taxes both materials and labor: the example gives 25 × 8 / 100 + 5 × 8 / 100 =
            ' 2.4 in hourly mode, or 2 + 16 = 18 in time mode. Any other code taxes materials
            ' only, giving 2.
            If TaxCode = "TML" Then
                edrs.Fields(11).Value = edrs.Fields(3).Value * edrs.Fields(6).Value * taxpercent / 100 + (labortotal) * taxpercent / 100
            Else
                edrs.Fields(11).Value = edrs.Fields(3).Value * edrs.Fields(6).Value * taxpercent / 100
            End If
            ' The line's grid row is its Tag plus one. Only the three total columns are refreshed,
            ' and the record is updated last, so edrs must already be positioned on the line.
            MSHFlexGrid2.set_TextMatrix(edrs.Fields(0).Value + 1, 7, edrs.Fields(9).Value)
            MSHFlexGrid2.set_TextMatrix(edrs.Fields(0).Value + 1, 8, edrs.Fields(10).Value)
            MSHFlexGrid2.set_TextMatrix(edrs.Fields(0).Value + 1, 9, edrs.Fields(11).Value)
            edrs.Update()
        End If
    End Sub

    ''' <summary>
    ''' Closes this form's materials picker, so the next Materials Selection loads it afresh.
    ''' </summary>
    Sub matselect_close()
        ' A visible picker is closed even when ms_open is False.
        If ms_open = True Or TV2MatSelect2.Visible = True Then TV2MatSelect2.Close()
        ms_open = False
    End Sub

    ''' <summary>
    ''' Opens the materials picker, or just brings it forward when this form already has it open;
    ''' ReturnForm is set to this form on every click.
    ''' </summary>
    Public Sub MaterialsSelectionButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaterialsSelectionButton.Click, ToolStripMenuItem8.Click
        ReturnForm = Me
        If ms_open = False Then
            ' Before a fresh open, any visible picker and any picker left open under db_open are
            ' closed first.
            If TV2MatSelect2.Visible = True Then
                matselect_close()
            End If
            If db_open Then
                TV2MatSelect2.Close()
                db_open = False
            End If
            ms_open = True
            TV2MatSelect2.Show()
        End If
        ' Whether newly shown or already open, the picker is made visible and brought to the
        ' front.
        TV2MatSelect2.Visible = True
        TV2MatSelect2.BringToFront()
    End Sub

    ''' <summary>
    ''' Double-clicking a line's cell in columns 1 to 6 opens the cell editor on it.
    ''' </summary>
    Public Sub MSHFlexGrid2_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.DblClick
        ' Column 0 is the Tag and columns 7 to 9 are worked out, so none of them can be edited.
        If MSHFlexGrid2.Col = 0 Or MSHFlexGrid2.Col > 6 Then Exit Sub
        ' Rows 0 and 1 hold no line, so a double-click there only beeps.
        If MSHFlexGrid2.Row < 2 Then
            Beep()
            Exit Sub
        End If
        ShowCellEditor()
    End Sub

    ''' <summary>
    ''' Lays CellEditor over the current cell (cellRow, cellCol), holding the cell's text.
    ''' </summary>
    Sub ShowCellEditor()
        ' cellRow and cellCol record the cell being edited, because the grid's current cell can
        ' change before the edit is saved.
        cellRow = MSHFlexGrid2.Row
        cellCol = MSHFlexGrid2.Col
        ' The grid reports cell position and size in twips, so they are converted to pixels and
        ' offset by the grid's own position. This lines the editor up only while both controls sit
        ' in the same container.
        CellEditor.SetBounds(MSHFlexGrid2.Left + Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(MSHFlexGrid2.CellLeft), MSHFlexGrid2.Top + Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(MSHFlexGrid2.CellTop), Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(MSHFlexGrid2.CellWidth), Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(MSHFlexGrid2.CellHeight))
        CellEditor.Text = MSHFlexGrid2.get_TextMatrix(cellRow, cellCol)
        CellEditor.Visible = True
        CellEditor.BringToFront()
        CellEditor.Focus()
        ' The whole text is selected so that typing replaces it.
        CellEditor.SelectAll()
    End Sub

    ''' <summary>
    ''' Hides the cell editor. With save True its text is first put into the cell it covers.
    ''' </summary>
    Sub hidecelleditor(ByVal save As Boolean)
        ' Hiding comes first because CellEditor_Leave does nothing once the editor is invisible;
        ' the focus change that follows then neither saves a dropped edit nor saves a kept edit
        ' twice.
        CellEditor.Visible = False
        If save = True Then MSHFlexGrid2.set_TextMatrix(cellRow, cellCol, CellEditor.Text)
    End Sub

    ''' <summary>
    ''' Enter keeps the edit, Escape drops it.
    ''' </summary>
    Public Sub CellEditor_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CellEditor.KeyPress
        ' Escape only hides the editor; the record and totals stay as they were.
        If eventArgs.KeyChar = ChrW(27) Then hidecelleditor(False)
        If eventArgs.KeyChar = ChrW(13) Then
            ' Setting Handled stops the box from acting on the Enter key itself before the edit is
            ' kept.
            eventArgs.Handled = True
            CellEditor_Leave(CellEditor, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Keeps the edit in the grid and in the line's EstimateDetail field (columns 1 to 6 are
    ''' fields 3 to 8; a number column that is not a number gets 0), then works the line and the
    ''' totals out again.
    ''' </summary>
    Public Sub CellEditor_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CellEditor.Leave
        ' The Leave that follows an Escape, or an earlier save, finds the editor hidden and does
        ' nothing.
        If CellEditor.Visible = False Then Exit Sub
        hidecelleditor(True)
        ' The grid received the text as typed, while the record receives it trimmed.
        stra = Trim(CellEditor.Text)
        open_EstimateDetail()
        Do Until edrs.EOF
            ' The edited line's record is the one whose Tag is cellRow - 1.
            If edrs.Fields(0).Value = cellRow - 1 Then
                ' Columns 2 and 3, description and unit, store text; the other columns store
                ' numbers. Example: "2.5" typed in column 4 stores 2.5 in field 6, while "abc"
                ' stores 0.
                If cellCol = 2 Or cellCol = 3 Then
                    edrs.Fields(cellCol + 2).Value = stra
                ElseIf IsNumeric(stra) Then
                    edrs.Fields(cellCol + 2).Value = CDbl(stra)
                Else
                    edrs.Fields(cellCol + 2).Value = 0
                End If
                edrs.Update()
                ' recalculate_EstDetailTotals runs on the same record, which is still current, and
                ' writes the new totals back to it and to the grid.
                recalculate_EstDetailTotals()
                Exit Do
            End If
            edrs.MoveNext()
        Loop
        close_EstimateDetail()
        ' The sums are redone after the recordset is closed, from a grid that now shows the line's
        ' new totals.
        recaculate_flexgridTotals()
        MSHFlexGrid2.Focus()
    End Sub

    Private Sub MSHFlexGrid2_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.Scroll
        ' Scrolling moves a different cell under the editor, so an open edit is dropped rather
        ' than saved.
        If CellEditor.Visible = True Then hidecelleditor(False)
    End Sub

    ''' <summary>
    ''' Entering the grid turns the Edit menu on once there is an estimate, and marks the current
    ''' cell; leaving a cell unmarks it.
    ''' </summary>
    Private Sub MSHFlexGrid2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.Enter, MSHFlexGrid2.GotFocus
        If jobidnumber = 0 Then Exit Sub
        menuedit.Enabled = True
        ' This is the same colour the delete and insert handlers give the current cell after a
        ' rebuild.
        MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
    End Sub

    Private Sub MSHFlexGrid2_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.LeaveCell
        MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFC0)
    End Sub

    ''' <summary>
    ''' Leaving the grid, or going to the customer and estimate frame, turns the Edit menu off.
    ''' </summary>
    Private Sub MSHFlexGrid2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.Leave, _MainMainFrame_0.Enter
        menuedit.Enabled = False
    End Sub

    ''' <summary>
    ''' A click in the grid marks the cell it lands on and turns the Edit menu on, as entering does.
    ''' </summary>
    Private Sub MSHFlexGrid2_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_MouseUpEvent) Handles MSHFlexGrid2.MouseUpEvent
        MSHFlexGrid2_Enter(MSHFlexGrid2, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Return/Enter in the customer or assembly box picks the one whose name was typed.
    ''' </summary>
    Private Sub CustomerName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CustomerName.KeyPress, AssemblyCombo.KeyPress
        Dim box As System.Windows.Forms.ComboBox = eventSender
        ' FindStringExact returns -1 when nothing matches, which leaves no item selected. For
        ' CustomerName, a match fires SelectedIndexChanged and lists that customer's estimates.
        If eventArgs.KeyChar = Chr(13) Then box.SelectedIndex = box.FindStringExact(box.Text)
    End Sub

    ''' <summary>
    ''' As in the section window, entering a box or button marks it and leaving unmarks it.
    ''' </summary>
    Private Sub MaterialsSelectionButton_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaterialsSelectionButton.Enter, AddSecButton.Enter, AssemblyButton.Enter, AssemblyCombo.Enter, CellEditor.Enter, CustomerName.Enter, JobName.Enter, List1.Enter
        ' eventSender is untyped here, so BackColor is resolved at run time, which Option Strict
        ' Off allows.
        eventSender.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
    End Sub

    ''' <summary>
    ''' Buttons return to the button colour, while the boxes handled in CustomerName_Leave return to
    ''' the window colour. CellEditor is marked on entry but reset by neither handler.
    ''' </summary>
    Private Sub MaterialsSelectionButton_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaterialsSelectionButton.Leave, AddSecButton.Leave, AssemblyButton.Leave
        eventSender.BackColor = System.Drawing.SystemColors.Control
    End Sub

    Private Sub CustomerName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CustomerName.Leave, AssemblyCombo.Leave, JobName.Leave, List1.Leave
        eventSender.BackColor = System.Drawing.SystemColors.Window
    End Sub

    ''' <summary>
    ''' In the job name a first Enter starts a new line and a second one in a row moves on, which
    ''' saves the job fields (JobName_LostFocus).
    ''' </summary>
    Private Sub JobName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles JobName.KeyPress
        EstSecForm.enter_moves_on(eventArgs, MaterialsSelectionButton)
    End Sub

    ''' <summary>
    ''' The small scroll bar over the job description switches between it and the additional job
    ''' description, which share one place on the form.
    ''' </summary>
    Private Sub HScroll1_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HScroll1.ValueChanged
        ' Every change of value, in either direction, flips the two frames. Frame1 is always set
        ' opposite to Frame7, so only one shows at a time.
        Frame7.Visible = Not Frame7.Visible
        Frame1.Visible = Not Frame7.Visible
    End Sub

    Private Sub Label8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label8.Click
        ' The summary is shown modally, so this window waits until it is closed.
        JobStatusSummary.ShowDialog()
    End Sub

    ''' <summary>
    ''' Pastes the line that Copy or Cut put on the clipboard (columns 1 to 9, tab-separated) over
    ''' the current line, in the grid and in its EstimateDetail record, then works it out again.
    ''' Assembly and section lines are refused like in Copy and Cut.
    ''' </summary>
    Public Sub EditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditPaste.Click, ToolStripMenuItem23.Click
        Dim pastetext() As String
        Dim c As Integer
        ' Pasting needs an open estimate, text on the clipboard, and a line row (row 2 or below).
        If jobidnumber = 0 Then Exit Sub
        If Not My.Computer.Clipboard.ContainsText Then Exit Sub
        cellRow = MSHFlexGrid2.Row
        If cellRow < 2 Then
            Beep()
            Exit Sub
        End If
        stra = MSHFlexGrid2.get_TextMatrix(cellRow, 2)
        ' Assembly and section lines are protected based on the current line's description, not on
        ' what is being pasted.
        If InStr(stra, "ASM:") Or InStr(stra, "SEC:") Then
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)
            Exit Sub
        End If
        ' Line breaks are stripped before splitting on tabs, so one copied row of nine values
        ' gives indexes 0 to 8 even if it ends with a break.
        pastetext = Split(Replace(Replace(My.Computer.Clipboard.GetText, vbCr, ""), vbLf, ""), vbTab)
        ' Fewer than nine values means the clipboard holds something other than a copied line, so
        ' nothing is pasted.
        If UBound(pastetext) < 8 Then Exit Sub
        open_EstimateDetail()
        Do Until edrs.EOF
            If edrs.Fields(0).Value = cellRow - 1 Then
                ' Only columns 1 to 6 (fields 3 to 8) are taken; the three totals are recomputed
                ' from them rather than pasted.
                For c = 1 To 6
                    stra = Trim(pastetext(c - 1))
                    ' An empty description or unit becomes a database null. A non-numeric quantity
                    ' also becomes null, which makes recalculate_EstDetailTotals leave the line's
                    ' totals alone; other non-numeric values become 0.
                    If c = 2 Or c = 3 Then
                        If stra = "" Then
                            edrs.Fields(c + 2).Value = System.DBNull.Value
                        Else
                            edrs.Fields(c + 2).Value = stra
                        End If
                    ElseIf IsNumeric(stra) Then
                        edrs.Fields(c + 2).Value = CDbl(stra)
                    ElseIf c = 1 Then
                        edrs.Fields(c + 2).Value = System.DBNull.Value
                    Else
                        edrs.Fields(c + 2).Value = 0
                    End If
                    ' The grid cell shows the pasted text exactly as it came, untrimmed.
                    MSHFlexGrid2.set_TextMatrix(cellRow, c, pastetext(c - 1))
                Next
                edrs.Update()
                recalculate_EstDetailTotals()
                Exit Do
            End If
            edrs.MoveNext()
        Loop
        close_EstimateDetail()
        recaculate_flexgridTotals()
        ' The pasted row is reselected after the totals are redone.
        MSHFlexGrid2.Row = cellRow
        MSHFlexGrid2.Focus()
    End Sub

    Public Sub EditSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditSelect.Click, ToolStripMenuItem24.Click
        ' Selects from the blank row 1 down to the last line, across columns 1 to 9.
        MSHFlexGrid2.Row = 1
        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.RowSel = MSHFlexGrid2.Rows - 1
        MSHFlexGrid2.ColSel = MSHFlexGrid2.Cols - 1
    End Sub

    Public Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click, ToolStripMenuItem7.Click
        ' The picker is closed first so that it does not stay open after this form closes.
        matselect_close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Right-clicking the customer and estimate frame shows the File items as a context menu.
    ''' </summary>
    Private Sub _MainMainFrame_0_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _MainMainFrame_0.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then ContextMenuStrip1.Show(_MainMainFrame_0, eventArgs.Location)
    End Sub

    ''' <summary>
    ''' Picks the .est data source that the materials picker and the price updates use from now on.
    ''' </summary>
    Public Sub LoadDataSource_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LoadDataSource.Click, ToolStripMenuItem1.Click
        ' The picker is closed so that its next opening works with the new data source.
        matselect_close()
        OpenFileDialog1.Title = "Select Default DataSource"
        OpenFileDialog1.InitialDirectory = app_path
        OpenFileDialog1.Filter = "DataSource Files|*.est"
        ' FileName is cleared first, so a cancelled dialog leaves it empty and nothing is changed.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            strFullPathName = OpenFileDialog1.FileName
            get_filename(strFullPathName)
            ' connstring points at the chosen file through the Jet OLE DB provider.
            connstring = "provider=microsoft.jet.oledb.4.0; data SOURCE=" & strFullPathName
            Call SaveDataSource(strFullPathName, strFileName)
        End If
        ' The caption is refreshed whether or not a file was picked.
        FlexGridFrame.Text = "DataSource = -> " & datapath
    End Sub

    Public Sub ToolStripMenuItem16_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem16.Click
        ' This window is closed first, since both windows work on the shared jobidnumber.
        Exit_Renamed_Click(Exit_Renamed, eventArgs)
        EstmateTakeOffForm.mnuNew_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuNassembly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNassembly.Click, ToolStripMenuItem2.Click
        matselect_close()
        ' The open job's id is passed to AssemblyForm, as text, through idvariable.
        idvariable = CStr(jobidnumber)
        AssemblyForm.Show()
    End Sub

    Public Sub mnuEAssembly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEAssembly.Click, ToolStripMenuItem3.Click
        matselect_close()
        AsemblyEditForm.Show()
    End Sub

    Public Sub mnuCustEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCustEdit.Click, ToolStripMenuItem6.Click
        EstCustomerEdit.ShowDialog()
    End Sub

    ''' <summary>
    ''' Copies the estimate (its EstimateInfo row dated today, its lines, and its assembly and
    ''' section rows with their details) to a new JobId# and opens the copy. The shareware limit on
    ''' new estimates applies as in the new estimate window.
    ''' </summary>
    Public Sub ToolStripMenuItem9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem9.Click, ToolStripMenuItem11.Click
        Dim newid As Integer
        ' inty is the last JobId# in order less 635, and a value above 15 refuses the copy.
        ' Example: a last JobId# of 652 gives 17, so nothing is copied.
        If shareware = True Then
            If cidbconn.State = 0 Then cidbconn.Open(dftprovstring + dftopenstring)
            If cirs.State = 1 Then cirs.Close()
            cirs.Open("select * from [EstimateInfo]order by [JobId#] ", cidbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
            cirs.MoveLast()
            inty = cirs.Fields(1).Value - 635
            cirs.Close()
            cidbconn.Close()
            If inty > 15 Then
                MsgBox("You have created " & CStr(inty) & " Estimates." & vbCr & "If you wish to copy more you will need to Register this software.", MsgBoxStyle.OkOnly, "Contoso Tools")
                Exit Sub
            End If
        End If
        ' For EstimateInfo, keyindex is -1 because no key field is rewritten; field 1, JobId#, is
        ' left to the table and its new value comes back as newid. Every other field is copied,
        ' including the customer name, so the copy is listed under the same customer.
        newid = copy_rows("EstimateInfo", "[JobId#]", jobidnumber, -1, 0, 1, "")
        ' Lines get the new job id in field 17, and field 15 is left to the table.
        copy_rows("EstimateDetail", "[job id]", jobidnumber, 17, newid, 15, "")
        ' Assembly and section rows get the new id in field 7 (jobid), field 8, their own ID#, is
        ' left to the table, and each copy brings its detail rows along.
        copy_rows("EstAsmInfo", "jobid", jobidnumber, 7, newid, 8, "EstAssemblyDetail")
        copy_rows("SectionInfo", "jobid", jobidnumber, 7, newid, 8, "SectionDetail")
        ' copy_rows closes its recordsets but not aidbconn, so the connection is closed once here.
        aidbconn.Close()
        jobidnumber = newid
        findrecordEI()
        ' The copy is dated today; every other EstimateInfo field matches the original.
        eirs.Fields(2).Value = Today
        eirs.Update()
        eirs.Close()
        close_ei()
        ' Reloading the list and selecting its last line opens the copy through
        ' List1_SelectedIndexChanged when the copy has the highest JobId#, since the list is
        ' ordered by JobId#.
        CustomerName_SelectedIndexChanged(CustomerName, New System.EventArgs())
        List1.SelectedIndex = List1.Items.Count - 1
        MsgBox("Estimate Copied" & vbCr & vbCr & "Job Id# " & CStr(newid), MsgBoxStyle.OkOnly, "Contoso Tools")
    End Sub

    ''' <summary>
    ''' Copies the rows of table whose keyfield is key, each with field keyindex (unless -1) set to
    ''' newkey and the AutoNumber field idindex left to the table. With detail named, the detail
    ''' rows of each row ([job id] = its ID#) go to its copy. Gives the last new ID#.
    ''' </summary>
    Function copy_rows(ByVal table As String, ByVal keyfield As String, ByVal key As Integer, ByVal keyindex As Short, ByVal newkey As Integer, ByVal idindex As Short, ByVal detail As String) As Integer
        Dim rs As New ADODB.Recordset
        Dim nrs As New ADODB.Recordset
        Dim i As Short
        open_key(rs, aidbconn, "select * from [" & table & "] where " & keyfield & " = ?", key)
        ' nrs is opened on the key -1 only to get an updatable recordset of the same table to add
        ' rows to.
        open_key(nrs, aidbconn, "select * from [" & table & "] where " & keyfield & " = ?", -1)
        Do Until rs.EOF
            nrs.AddNew()
            For i = 0 To rs.Fields.Count - 1
                ' Every field except the id is copied by position; both recordsets come from the
                ' same select, so their columns line up.
                If i <> idindex Then nrs.Fields(i).Value = rs.Fields(i).Value
            Next
            If keyindex >= 0 Then nrs.Fields(keyindex).Value = newkey
            nrs.Update()
            ' This is reset on each row, so the result is the ID# of the last row copied; with no
            ' rows copied, the function returns 0.
            copy_rows = nrs.Fields(idindex).Value
            ' Example: an assembly row with ID# 40 copied as 57 has its EstAssemblyDetail rows
            ' with [job id] 40 copied with [job id] 57.
            If detail <> "" Then copy_rows(detail, "[job id]", rs.Fields(idindex).Value, 17, nrs.Fields(idindex).Value, 15, "")
            rs.MoveNext()
        Loop
        rs.Close()
        nrs.Close()
    End Function

    ''' <summary>
    ''' Deletes the estimate with its lines and its assembly and section rows and details.
    ''' </summary>
    Public Sub ToolStripMenuItem10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem10.Click, ToolStripMenuItem12.Click
        ' The order below removes the assembly and section rows with their details first, then the
        ' lines, and the EstimateInfo row last.
        If MsgBox("Delete Estimate " & CStr(jobidnumber) & vbCr & vbCr & "Are You Sure?", MsgBoxStyle.YesNo, "Contoso Tools") = MsgBoxResult.No Then Exit Sub
        matselect_close()
        delete_rows("EstAsmInfo", "jobid", jobidnumber, "EstAssemblyDetail")
        delete_rows("SectionInfo", "jobid", jobidnumber, "SectionDetail")
        delete_rows("EstimateDetail", "[job id]", jobidnumber, "")
        delete_rows("EstimateInfo", "[JobId#]", jobidnumber, "")
        aidbconn.Close()
        ' Reloading the customer's list clears jobidnumber, so no estimate is shown and the
        ' controls that need one are disabled.
        CustomerName_SelectedIndexChanged(CustomerName, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Deletes the rows of table whose keyfield is key, with detail named first the detail rows of
    ''' each ([job id] = its ID#, field 8).
    ''' </summary>
    Sub delete_rows(ByVal table As String, ByVal keyfield As String, ByVal key As Integer, ByVal detail As String)
        Dim rs As New ADODB.Recordset
        open_key(rs, aidbconn, "select * from [" & table & "] where " & keyfield & " = ?", key)
        Do Until rs.EOF
            ' Each parent row's detail rows are deleted before the parent itself, keyed by its
            ' field 8.
            If detail <> "" Then delete_rows(detail, "[job id]", rs.Fields(8).Value, "")
            ' After the delete, MoveNext steps to the next row; when no rows are found, nothing is
            ' done.
            rs.Delete()
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    Public Sub PocketPCPCToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PocketPCPCToolStripMenuItem.Click
        ' The estimate list is reloaded afterwards, which also clears the estimate being shown.
        convertPPC_PC()
        CustomerName_SelectedIndexChanged(CustomerName, New System.EventArgs())
    End Sub

    Public Sub ToolStripMenuItem15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem15.Click
        convertPC_PPC()
    End Sub

    ''' <summary>
    ''' Takes for each line the price (field 5; for Resale plus the item's markup percent, field
    ''' 12), labor (6) and tax % (7) of the data source item of the same description, works the line
    ''' out again and reloads the grid. Lines that match no item keep their prices.
    ''' </summary>
    Public Sub mnuUpDateCost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpDateCost.Click, mnuUpDateResale.Click
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        matselect_close()
        open_EstimateDetail()
        open_rsest()
        Frame6.Text = "Updating    "
        Frame6.Visible = True
        ProgressBar1.Minimum = 0
        ' The bar advances one step per line, so it is full when the loop reaches the end.
        ProgressBar1.Maximum = edrs.RecordCount
        ProgressBar1.Value = 0
        Do Until edrs.EOF
            If Not IsDBNull(edrs.Fields(4).Value) Then
                ' The whole data source is searched for each line, and every item whose field 3
                ' equals the description is applied, so with duplicates the last match wins.
                rsest.MoveFirst()
                Do Until rsest.EOF
                    If rsest.Fields(3).Value & "" = edrs.Fields(4).Value Then
                        edrs.Fields(6).Value = rsest.Fields(5).Value
                        ' Resale adds the markup: a price of 20 with markup 15 gives 20 + 20 × 15
                        ' / 100 = 23. With a null markup or null price, the plain price stays.
                        If eventSender Is mnuUpDateResale And Not IsDBNull(rsest.Fields(12).Value) And Not IsDBNull(rsest.Fields(5).Value) Then edrs.Fields(6).Value = rsest.Fields(5).Value + rsest.Fields(5).Value * (rsest.Fields(12).Value / 100)
                        edrs.Fields(7).Value = rsest.Fields(6).Value
                        edrs.Fields(8).Value = rsest.Fields(7).Value
                        edrs.Update()
                        ' Each match updates the record and then recomputes its totals and its
                        ' grid cells.
                        recalculate_EstDetailTotals()
                    End If
                    rsest.MoveNext()
                Loop
            End If
            edrs.MoveNext()
            ProgressBar1.Value = ProgressBar1.Value + 1
        Loop
        close_rsest()
        close_EstimateDetail()
        Frame6.Visible = False
        ' The grid is refilled from the updated records and the sums are redone.
        fill_estgrid()
        ' pricing and the caption record which update ran last; cost pricing is shown in red.
        If eventSender Is mnuUpDateCost Then
            pricing = "cost"
            FlexGridFrame.ForeColor = System.Drawing.Color.Red
            FlexGridFrame.Text = "DataSource = -> " & datapath & "                   " & "Cost Pricing"
        Else
            pricing = "resale"
            FlexGridFrame.ForeColor = System.Drawing.Color.Black
            FlexGridFrame.Text = "DataSource = -> " & datapath & "                   " & "Resale Pricing"
        End If
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Labor Units Are Hrly Rates / Periods Of Time: keeps the mode (and in time mode the rate,
    ''' asked for if there is none) in EstimateInfo fields 11 and 12, reprices the assembly and
    ''' section lines and reloads the grid.
    ''' </summary>
    Public Sub mnul1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnul1.Click, mnul2.Click
        ' Switching to time mode when there is no rate first opens Form2 with form_id 1.
        If eventSender Is mnul2 And labor_rate = "" Then
            form_id = 1
            Form2.ShowDialog()
        End If
        ' The item that was clicked decides the mode: mnul1 means hourly, mnul2 means time.
        hrlyrate = eventSender Is mnul1
        findrecordEI()
        If hrlyrate = True Then
            eirs.Fields(11).Value = "hrly"
            ' Hourly mode stores no rate; time mode stores labor_rate alongside the mode.
            eirs.Fields(12).Value = System.DBNull.Value
        Else
            eirs.Fields(11).Value = "time"
            eirs.Fields(12).Value = labor_rate
        End If
        eirs.Update()
        eirs.Close()
        close_ei()
        ' Assembly and section lines are repriced in the new mode before the grid is refilled, so
        ' the grid shows their new labor.
        update_sec_ASM()
        mnul1.Checked = hrlyrate
        mnul2.Checked = Not hrlyrate
        mnuSetRate.Visible = Not hrlyrate
        mnuhello.Visible = Not hrlyrate
        mnuhello.Text = "    Labor Rate = " & labor_rate
        fill_estgrid()
    End Sub

    Public Sub mnuSetRate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetRate.Click
        form_id = 1
        Form2.ShowDialog()
        ' Reapplying time mode stores the new rate and reprices the assembly and section lines.
        mnul1_Click(mnul2, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Gives each assembly and section line the labor of its EstAsmInfo/SectionInfo row (field 5,
    ''' LaborTotal): as it is in hourly mode; in time mode divided by the row's own rate (field 10)
    ''' when the row is in time mode too, else by labor_rate.
    ''' </summary>
    Private Sub update_sec_ASM()
        open_EstimateDetail()
        Do Until edrs.EOF
            ' Appending an empty string turns a null description into an empty string, so InStr
            ' never receives a null.
            stra = edrs.Fields(4).Value & ""
            If InStr(stra, "ASM:") Or InStr(stra, "SEC:") Then
                If InStr(stra, "ASM:") Then strb = "EstAsmInfo" Else strb = "SectionInfo"
                open_key(airs, aidbconn, "select * from [" & strb & "] where Name = ? and jobid = ?", stra, jobidnumber)
                ' Lines whose assembly or section row cannot be found keep their values.
                If Not airs.BOF Then
                    If hrlyrate = True Then
                        edrs.Fields(7).Value = airs.Fields(5).Value
                    ElseIf airs.Fields(9).Value & "" = "time" Then
                        edrs.Fields(7).Value = airs.Fields(5).Value / CDbl(airs.Fields(10).Value)
                    Else
                        edrs.Fields(7).Value = airs.Fields(5).Value / CDbl(labor_rate)
                    End If
                    ' Only field 10 is recomputed here, from the quantity and the new labor; the
                    ' grid shows it after fill_estgrid runs.
                    edrs.Fields(10).Value = edrs.Fields(3).Value * edrs.Fields(7).Value
                    edrs.Update()
                End If
                ' The recordset and connection are closed for each line, so the next open_key
                ' starts fresh.
                airs.Close()
                aidbconn.Close()
            End If
            edrs.MoveNext()
        Loop
        close_EstimateDetail()
    End Sub

    Private Sub TotalLabor_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TotalLabor.MouseMove
        ' In time mode the tooltip explains that the labor total is units priced at labor_rate.
        If hrlyrate = False Then
            ToolTip1.SetToolTip(TotalLabor, "Labor units @ " & labor_rate & "/hr")
        Else
            ToolTip1.SetToolTip(TotalLabor, "Labor Total")
        End If
    End Sub

    Public Sub mnuES2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuES2.Click, mnuEstSummary.Click
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        ReturnForm = Me
        ' The report window depends on CountryCode; codes other than AU, USA, ZA and UK open
        ' nothing here.
        If CountryCode = "AU" Or CountryCode = "USA" Then
            MaterialReport2A.Show()
        ElseIf CountryCode = "ZA" Then
            MaterialReport2AZA.Show()
        ElseIf CountryCode = "UK" Then
            MaterialReport2AUK.Show()
        End If
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Public Sub Form1ToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Form1ToolStripMenuItem.Click, ToolStripMenuItem13.Click, ToolStripMenuItem14.Click
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Each of the three items opens its own dialog modally.
        If eventSender Is Form1ToolStripMenuItem Then Form1.ShowDialog()
        If eventSender Is ToolStripMenuItem13 Then Form5.ShowDialog()
        If eventSender Is ToolStripMenuItem14 Then Form8.ShowDialog()
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Public Sub mnuPrintASM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintASM.Click
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Same country choice as the estimate summary; any other code opens nothing.
        If CountryCode = "AU" Or CountryCode = "USA" Then
            Form7.Show()
        ElseIf CountryCode = "ZA" Then
            Form7ZA.Show()
        ElseIf CountryCode = "UK" Then
            Form7UK.Show()
        End If
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Public Sub mnuPrintSec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintSec.Click
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Same country choice as the estimate summary; any other code opens nothing.
        If CountryCode = "AU" Or CountryCode = "USA" Then
            Form6.Show()
        ElseIf CountryCode = "ZA" Then
            Form6ZA.Show()
        ElseIf CountryCode = "UK" Then
            Form6UK.Show()
        End If
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' As in the take-off window: asks for the payment terms, puts the whole-number total, the
    ''' total in words and the terms into EstimateInfo fields 7 to 9 for the country's proposal,
    ''' and puts the exact total back afterwards.
    ''' </summary>
    Public Sub mnuProposal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProposal.Click
        ' An empty total box means the grid has no lines, so there is no proposal to make.
        If txtTotal.Text = "" Then Exit Sub
        matselect_close()
        ' Any error jumps to close_record, which closes the record, restores the cursor and brings
        ' this window back to the front.
        On Error GoTo close_record
        If PaymentTerms.Visible Then PaymentTerms.Close()
        ' PaymentTerms is closed first if it is already showing, so it opens fresh as a modal
        ' dialog.
        PaymentTerms.ShowDialog()
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        findrecordEI()
        ' d1 keeps the exact stored total so it can be put back after the proposal.
        d1 = eirs.Fields(7).Value
        ' Example: a total of 1234.56 gives d2 = 1234 and strb "1234.00".
        d2 = Int(FormatNumber(d1, 2))
        strb = d2 & ".00"
        Dim tempdata As Decimal = FormatCurrency(d1, 2)
        ' The words are worked out from the total rounded as currency to two places.
        stra = Number2String(tempdata)
        ' strc holds the terms written to field 9. A blank words text or blank terms aborts before
        ' anything is stored.
        If Trim(stra) = "" Or Trim(strc) = "" Then
            MsgBox("Error During Operation - Aborting Operation.", MsgBoxStyle.OkOnly, "Contoso Tools")
            GoTo close_record
        End If
        eirs.Fields(7).Value = strb
        eirs.Fields(8).Value = stra
        eirs.Fields(9).Value = strc
        eirs.Update()
        eirs.Close()
        close_ei()
        ' stra holds the job id as text while the proposal window is open.
        stra = CStr(jobidnumber)
        If CountryCode = "AU" Then
            ProposalA4.ShowDialog()
        ElseIf CountryCode = "ZA" Then
            ProposalZA.ShowDialog()
        ElseIf CountryCode = "USA" Then
            Proposal.ShowDialog()
        ElseIf CountryCode = "UK" Then
            ProposalUK.ShowDialog()
        ElseIf CountryCode = "IE" Then
            Form9.ShowDialog()
        End If
        ' The exact total is put back once the proposal closes.
        findrecordEI()
        eirs.Fields(7).Value = d1
        eirs.Update()
close_record:
        ' This label is also reached on success, so the cleanup is the same either way.
        Err.Clear()
        If eirs.State = 1 Then eirs.Close()
        close_ei()
        BringToFront()
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' The Help items show their topic file in HelpForm.
    ''' </summary>
    Public Sub mnuviewedit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuviewedit.Click, mnuass.Click, mnusec.Click, mnuTimeMat.Click, mnuundateprice.Click, mnulaborratehlp.Click, mnudatasources.Click
        ' stra holds the topic file name when HelpForm is shown; a sender not listed here leaves
        ' stra unchanged.
        If eventSender Is mnuviewedit Then stra = "ExEstHelp.rtf"
        If eventSender Is mnuass Then stra = "AssemblyHelp.rtf"
        If eventSender Is mnusec Then stra = "Sections.rtf"
        If eventSender Is mnuTimeMat Then stra = "TMBillingHelp.rtf"
        If eventSender Is mnuundateprice Then stra = "Update Pricing.rtf"
        If eventSender Is mnulaborratehlp Then stra = "LaborRate.rtf"
        If eventSender Is mnudatasources Then stra = "Datasources.rtf"
        HelpForm.Show()
    End Sub
End Class
