' Handles the row commands of an assembly detail grid: delete, cut, copy, insert and exit. Grid
' rows from 2 onward mirror edrs records whose first field holds a 1-based row number. Delete and
' insert change those records, renumber them where needed, then clear and refill the grid from the
' recordset and recalculate totals. Deleting a row whose description holds ASM: or SEC: also
' deletes a matching EstAsmInfo or SectionInfo record for jobidnumber. Cut copies the row to the
' clipboard and sets the shared cutvar flag, then calls the delete handler, which reads and clears
' that flag.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Friend Class AsemblyEditForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row 0 is the header and row 1 a blank row, so grid row N from 2 on shows the record whose
    ''' Fields(0) is N-1.
    ''' </summary>
    Public WithEvents MSHFlexGrid2 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    ''' <summary>
    ''' Enabled together with EditPaste once a row has been copied or cut.
    ''' </summary>
    Public WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Set to the grid's RowSel at the start of delete and insert.
    ''' </summary>
    Dim cellRow As Integer
    Public Sub EditDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditDelete.Click
        Dim varmmin As Integer
        Dim varmmax As Integer
        Dim hrowzz As Short
        ' TopRow is saved so the scroll position can be restored after the grid is rebuilt.
        hrowzz = MSHFlexGrid2.TopRow
        Dim mrs As Short
        mrs = MSHFlexGrid2.RowSel
        cellRow = mrs
        ' The selection can be dragged upward, so Row and RowSel are ordered into a min and max;
        ' with Row 4 and RowSel 2, grid rows 2 to 4 (records 1 to 3) are chosen.
        If MSHFlexGrid2.Row < MSHFlexGrid2.RowSel Then
            varmmin = MSHFlexGrid2.Row
            varmmax = MSHFlexGrid2.RowSel
        Else
            varmmin = MSHFlexGrid2.RowSel
            varmmax = MSHFlexGrid2.Row
        End If
        ' Rows 0 and 1 hold no record, so nothing is deleted; cutvar is cleared so a later plain
        ' delete is not taken for a cut.
        If varmmin < 2 Then
            cutvar = False
            Exit Sub
        End If
        ' ZalveNex is hidden while the confirmation box is up and shown again after it.
        ZalveNex.Visible = False
        'delete row
        If cutvar Then
            stra = MsgBox("Cut Row " & varmmin - 1 & vbCr & vbCr & "Are You Sure?", MsgBoxStyle.YesNo, "Bluefield Business Tools")
            ZalveNex.Visible = True
            cutvar = False
            If stra = vbNo Then Exit Sub
        ElseIf varmmin = varmmax Then
            stra = MsgBox("Delete Row " & varmmin - 1 & vbCr & vbCr & "Are You Sure?", MsgBoxStyle.YesNo, "Bluefield Business Tools")
            ZalveNex.Visible = True
            If stra = vbNo Then Exit Sub
        Else
            stra = MsgBox("Delete Rows " & varmmin - 1 & " Thru " & varmmax - 1 & vbCr & vbCr & "Are You Sure?", MsgBoxStyle.YesNo, "Bluefield Business Tools")
            ZalveNex.Visible = True

            If stra = vbNo Then Exit Sub
        End If
        ZalveNex.Visible = True
        open_AssemblyDetail()
        ' Records are not renumbered until after this loop, so a-1 still matches each selected
        ' grid row to its record; every pass rescans edrs from the start.
        For a = varmmin To varmmax
            edrs.MoveFirst()
            Do Until edrs.EOF
                If a - 1 = edrs.Fields(0).Value Then
                    If Not IsDBNull(edrs.Fields(4).Value) Then
                        stra = edrs.Fields(4).Value
                        ' A description holding ASM: names an EstAsmInfo record, which is deleted
                        ' for the current jobidnumber before its detail row.
                        If InStr(stra, "ASM:", CompareMethod.Binary) Then
                            If aidbconn.State = 0 Then
                                aidbconn.Open(dftprovstring & dftopenstring, "", "") 'open provider
                            End If
                            If airs.State = 1 Then
                                airs.Close() ' reopen estimates
                            End If
                            ' Quotes in the name are doubled to keep the SQL string literal
                            ' intact; jobidnumber is appended unquoted as a number.
                            airs.Open("select * from EstAsmInfo Where Name = '" & Replace(stra, "'", "''") & "' and jobid = " & jobidnumber, aidbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
                            stra = airs.Fields(0).Value
                            ' Delete(1) affects only the current record, and Update commits it.
                            airs.Delete(1)
                            airs.Update()
                            airs.Close()
                        End If
                        ' Same delete against SectionInfo; the test reads stra, which the ASM:
                        ' branch replaces with the first field of the EstAsmInfo record.
                        If InStr(stra, "SEC:", CompareMethod.Binary) Then
                            If aidbconn.State = 0 Then
                                aidbconn.Open(dftprovstring & dftopenstring, "", "") 'open provider
                            End If
                            If airs.State = 1 Then
                                airs.Close() ' reopen estimates
                            End If
                            airs.Open("select * from SectionInfo Where Name = '" & Replace(stra, "'", "''") & "' and jobid = " & jobidnumber, aidbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
                            stra = airs.Fields(0).Value
                            airs.Delete(1)
                            airs.Update()
                            airs.Close()
                        End If
                    End If
                    ' The detail record is deleted whether or not it referred to an assembly or
                    ' section; MoveNext then continues the scan.
                    edrs.Delete(1)
                    edrs.Update()
                End If
                edrs.MoveNext()
            Loop
        Next
        ' Reopen so the deleted records are gone before renumbering. If none remain, the grid is
        ' cut back to the header and blank row and the totals are recalculated.
        close_AssemblyDetail()
        open_AssemblyDetail()
        If edrs.BOF Then
            MSHFlexGrid2.Rows = 2
            close_AssemblyDetail()
            recaculate_flexgridTotals()
            Exit Sub
        End If
        'renumber the list records
        d = 1
        ' Remaining records get consecutive numbers in recordset order, so after deleting 2 and 3
        ' from 1 to 5, records 1, 4 and 5 become 1, 2 and 3.
        edrs.MoveFirst()
        Do Until edrs.EOF
            edrs.Fields(0).Value = d
            d = d + 1
            edrs.MoveNext()
        Loop
        close_AssemblyDetail()
        ' The grid is cut back to header plus blank row and refilled; in FormatString, | separates
        ' columns, < and > set left and right alignment, and the empty first entry heads the
        ' number column.
        MSHFlexGrid2.Cols = 10
        MSHFlexGrid2.Rows = 2
        MSHFlexGrid2.FixedRows = 1
        ' asm_hrlyrate only changes the header of column 5, HourlyRate versus Labor/Units.
        If asm_hrlyrate = True Then
            stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
            MSHFlexGrid2.FormatString = stra
        Else
            stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax"
            MSHFlexGrid2.FormatString = stra
        End If
        set_cols()
        open_AssemblyDetail()
        edrs.MoveFirst()
        inta = 2
        Do Until edrs.EOF
            ' AddItem appends a row whose column 0 is the record number, so with inta 2 grid row 2
            ' shows 1.
            MSHFlexGrid2.AddItem(inta - 1)
            MSHFlexGrid2.set_TextMatrix(inta, 0, edrs.Fields(0).Value)
            ' Fields 3 to 5 fill columns 1 to 3 with a blank for null, fields 6 to 10 fill columns
            ' 4 to 8 with 0 for null, and field 11 fills column 9 with a blank for null.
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
        close_AssemblyDetail()
        recaculate_flexgridTotals()
        ' The saved row is clamped to the last grid row, so row 7 becomes 4 when only 5 rows
        ' remain.
        If MSHFlexGrid2.Rows <= mrs Then
            mrs = MSHFlexGrid2.Rows - 1
        End If
        MSHFlexGrid2.Row = mrs
        MSHFlexGrid2.TopRow = hrowzz
        MSHFlexGrid2.Focus()
        ' The restored current cell is given a highlight colour.
        MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
    End Sub
    Public Sub EditInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditInsert.Click
        Dim mmax1, frozen, row As Short
        Dim last As Short
        Dim insertrow As Short
        ' TopRow is saved to restore scrolling, RowSel picks where the new row goes, and last is
        ' the bottom grid row.
        frozen = MSHFlexGrid2.TopRow
        insertrow = MSHFlexGrid2.RowSel
        cellRow = insertrow
        last = MSHFlexGrid2.Rows - 1
        row = MSHFlexGrid2.Row

        ' Row 0 is the header and does nothing; from the blank row 1 the new row is appended at
        ' the end rather than at row 1.
        If insertrow < 2 Then
            If insertrow = 1 Then
                stra = MsgBox("Insert Row?", MsgBoxStyle.YesNo, "Bluefield Business Tools")
                If stra = vbNo Then Exit Sub
                GoTo add
            Else
                Exit Sub
            End If
        End If
        ' From the bottom row the record is appended instead of shifting others.
        If insertrow = last Then
            stra = MsgBox("Insert Row After Row " & insertrow - 1 & " ?", MsgBoxStyle.YesNo, "Bluefield Business Tools")
            If stra = vbNo Then Exit Sub
add:
            ' With Rows 5 (records 1 to 3), last is 4, so grid row 5 is added showing 4 and the
            ' new record is numbered 4 to match.
            row = last
            MSHFlexGrid2.AddItem(row)
            open_AssemblyDetail()
            edrs.AddNew()
            edrs.Fields(0).Value = last
            ' Numeric fields 6 to 11 start at zero, text fields stay null, and field 17 gets
            ' IdNumber.
            edrs.Fields(6).Value = 0
            edrs.Fields(7).Value = 0
            edrs.Fields(8).Value = 0
            edrs.Fields(9).Value = 0
            edrs.Fields(10).Value = 0
            edrs.Fields(11).Value = 0
            edrs.Fields(17).Value = IdNumber
            edrs.Update()
            close_AssemblyDetail()
            ' The appended grid row already matches the new record, so the grid is not rebuilt on
            ' this path.
            Exit Sub
        End If
        stra = MsgBox("Insert Row Before Row " & insertrow - 1 & " ?", MsgBoxStyle.YesNo, "Bluefield Business Tools")
        If stra = vbNo Then Exit Sub

        cellRow = insertrow

        ' The scan below reads edrs, so findrecord must leave it open at a usable position.
        findrecord()


        ' Relies on records arriving in Fields(0) order: for insertrow 3 it stops at record 3,
        ' steps back to record 2 and renumbers 2, 3, 4 as 3, 4, 5, leaving number 2 free.
        edrs.MoveFirst()
        Do Until edrs.EOF
            If edrs.Fields(0).Value = insertrow Then
                edrs.MovePrevious()
                mmax1 = edrs.Fields(0).Value
                Do Until edrs.EOF
                    edrs.Fields(0).Value = mmax1 + 1
                    mmax1 = mmax1 + 1
                    edrs.MoveNext()
                Loop
                ' Stepping back from EOF to the last record lets the outer MoveNext end the loop.
                edrs.MovePrevious()
            End If
            edrs.MoveNext()
        Loop
        close_AssemblyDetail()
        open_AssemblyDetail()
        edrs.AddNew()
        ' The new record takes the freed number, so it shows on the selected grid row once the
        ' grid is refilled.
        edrs.Fields(0).Value = insertrow - 1
        edrs.Fields(6).Value = 0
        edrs.Fields(7).Value = 0
        edrs.Fields(8).Value = 0
        edrs.Fields(9).Value = 0
        edrs.Fields(10).Value = 0
        edrs.Fields(11).Value = 0
        edrs.Fields(17).Value = IdNumber

        edrs.Update()
        close_AssemblyDetail()

        MSHFlexGrid2.Cols = 10
        MSHFlexGrid2.Rows = 2
        MSHFlexGrid2.FixedRows = 1
        If asm_hrlyrate = True Then
            stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
            MSHFlexGrid2.FormatString = stra
        Else
            stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax"
            MSHFlexGrid2.FormatString = stra
        End If
        set_cols()
        open_AssemblyDetail()
        edrs.MoveFirst()
        inta = 2
        Do Until edrs.EOF
            MSHFlexGrid2.AddItem(inta - 1)
            MSHFlexGrid2.set_TextMatrix(inta, 0, edrs.Fields(0).Value)
            ' Null text fields leave the cell empty here instead of writing a blank.
            If Not IsDBNull(edrs.Fields(3).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 1, edrs.Fields(3).Value)
            End If
            If IsDBNull(edrs.Fields(4).Value) Then
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 2, edrs.Fields(4).Value)
            End If
            If IsDBNull(edrs.Fields(5).Value) Then
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 3, edrs.Fields(5).Value)
            End If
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
        close_AssemblyDetail()
        recaculate_flexgridTotals()
        ' The new record sits on the grid row that was selected, so selection lands on it.
        MSHFlexGrid2.Row = insertrow
        MSHFlexGrid2.TopRow = frozen
        MSHFlexGrid2.Focus()
        MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
    End Sub
    Public Sub EditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditCopy.Click
        ' The selection is narrowed to the current row, columns 1 to 9, leaving out the row
        ' number; Clip returns those cells as tab-separated text.
        MSHFlexGrid2.RowSel = MSHFlexGrid2.Row
        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.ColSel = 9
        Dim clpvar As String
        clpvar = MSHFlexGrid2.Clip
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(clpvar) 'copy selection
        Me.EditPaste.Enabled = True
        Me.ToolStripMenuItem3.Enabled = True
    End Sub
    Public Sub EditCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditCut.Click
        MSHFlexGrid2.RowSel = MSHFlexGrid2.Row
        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.ColSel = 9
        ' cutvar makes EditDelete_Click show the cut prompt; the delete handler clears it.
        cutvar = True

        Dim clpvar As String
        clpvar = MSHFlexGrid2.Clip
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(clpvar) 'copy selection
        ' The row is deleted through the normal delete path; the paste items below are enabled
        ' even if the prompt is answered No.
        EditDelete_Click(EditDelete, New System.EventArgs())
        Me.EditPaste.Enabled = True
        Me.ToolStripMenuItem3.Enabled = True
    End Sub
    Private Sub EditDelect_Click()

    End Sub
    ''' <summary>
    ''' One handler serves both the EditExit menu item and Command2, calling close_matsel before
    ''' closing the form.
    ''' </summary>
    Public Sub EditExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditExit.Click, Command2.Click
        close_matsel()
        Me.Close()
    End Sub
End Class
