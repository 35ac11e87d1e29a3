Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic


Imports ADODB

Partial Friend Class EstimateViewEditForm2
    Inherits System.Windows.Forms.Form

    Public WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Dim cellRow As Integer

    ''' <summary>
    ''' Deletes the selected grid lines and any linked assembly or section records. It then
    ''' renumbers the remaining lines and rebuilds the grid and totals.
    ''' </summary>
    Public Sub EditDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditDelete.Click
        Dim startrow As Integer
        Dim endrow As Integer
        Dim intinactiverow As Short
        ' The scroll position and selected row are saved so they can be restored after the grid is
        ' rebuilt.
        intinactiverow = MSHFlexGrid2.TopRow
        currow = MSHFlexGrid2.RowSel
        cellRow = currow

        ' Row and RowSel are in either order depending on drag direction, so they are put in
        ' ascending order.
        If MSHFlexGrid2.Row < MSHFlexGrid2.RowSel Then
            startrow = MSHFlexGrid2.Row
            endrow = MSHFlexGrid2.RowSel
        Else
            startrow = MSHFlexGrid2.RowSel
            endrow = MSHFlexGrid2.Row
        End If

        ' Rows 0 and 1 hold no estimate line.
        If startrow < 2 Then
            Exit Sub
        End If

        ' cutvar is set only by EditCut_Click. It is cleared here so the next plain delete shows
        ' the delete prompt.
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

        open_EstimateDetail()

        'delete rows from detail
        For a = startrow To endrow
            edrs.MoveFirst()
            Do While edrs.EOF <> True
                ' Grid row a shows line a - 1. Renumbering waits until every selected row is gone,
                ' so these numbers still match the grid throughout the loop.
                If (a - 1) = edrs.Fields(0).Value Then
                    If Not IsDBNull(edrs.Fields(4).Value) Then
                        'get section/assembly name
                        stra = edrs.Fields(4).Value
                        ' InStr returns a position, so "ASM:" anywhere in the description marks an
                        ' assembly line. Its EstAsmInfo row for this job is removed with it.
                        If InStr(stra, "ASM:") Then
                            If aidbconn.State = 1 Then aidbconn.Close()
                            aidbconn.Open(dftprovstring & dftopenstring)
                            If airs.State = 1 Then airs.Close()
                            ' Quotes are doubled because the name goes inside a SQL string
                            ' literal.
                            airs.Open("select * from EstAsmInfo Where Name = '" & Replace(stra, "'", "''") & "' and jobid = " & CStr(jobidnumber), aidbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
                            ' With no matching info row, only the detail line is deleted.
                            If airs.BOF = True Then
                                GoTo leaveEstAsmInfofromEstimateDetail
                            End If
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
                                GoTo leaveEstAsmInfofromEstimateDetail
                            End If
                            stra = airs.Fields(0).Value
                            airs.Delete(AffectEnum.adAffectCurrent)
                            airs.Update()
                            airs.Close()

                            aidbconn.Close()
                        End If
                    End If
' Both paths reach this label, so the detail record is always deleted once it matches.
leaveEstAsmInfofromEstimateDetail:
                    edrs.Delete(AffectEnum.adAffectCurrent)
                    edrs.Update()

                End If
                edrs.MoveNext()
            Loop
        Next a
        close_EstimateDetail()
        'update rows
        open_EstimateDetail()

        ' With every line deleted, the grid is cleared and the method ends before totals or
        ' selection are restored.
        If edrs.BOF = True Then
            MSHFlexGrid2.Clear()
            close_EstimateDetail()
            Exit Sub
        End If
        d = 1
        edrs.MoveFirst()
        Do While edrs.EOF <> True
            edrs.Fields(0).Value = d
            d = d + 1
            edrs.MoveNext()
        Loop
        close_EstimateDetail()
        'reset grid

        MSHFlexGrid2.Cols = 10
        ' Row 0 is the fixed header and row 1 stays blank. AddItem appends from row 2, so grid row
        ' = line number + 1.
        MSHFlexGrid2.Rows = 2
        MSHFlexGrid2.FixedRows = 1
        If hrlyrate = True Then
            ' In FormatString, "|" separates columns, "<" left-aligns and ">" right-aligns. The
            ' empty first entry heads the line-number column. Column 5's title depends on
            ' hrlyrate.
            stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
            MSHFlexGrid2.FormatString = stra
        Else
            stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax"
            MSHFlexGrid2.FormatString = stra
        End If
        set_cols()
        open_EstimateDetail()

        edrs.MoveFirst()
        inta = 2
        Do While edrs.EOF <> True
            MSHFlexGrid2.AddItem(CStr(inta - 1))
            MSHFlexGrid2.set_TextMatrix(inta, 0, CStr(edrs.Fields(0).Value))
            If Not IsDBNull(edrs.Fields(3).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 1, CStr(edrs.Fields(3).Value))
            Else
                ' Null text fields show a space, null amounts show 0, and a null tax total shows a
                ' space.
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
        recaculate_flexgridTotals()

        ' Deleting can leave fewer rows than the old selection, so the row is clamped to the last
        ' one.
        If MSHFlexGrid2.Rows <= currow Then
            currow = MSHFlexGrid2.Rows - 1
        End If

        MSHFlexGrid2.Row = currow
        MSHFlexGrid2.TopRow = intinactiverow
        MSHFlexGrid2.Focus()
        MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)

    End Sub
    Public Sub EditInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditInsert.Click
        Dim maxer As Short
        Dim intloopcnt As Short
        Dim intinactiverow As Short
        intinactiverow = MSHFlexGrid2.TopRow
        currow = MSHFlexGrid2.RowSel
        maxer = MSHFlexGrid2.Rows - 1
        ln = MSHFlexGrid2.Row
        ' Row 1 is the blank row under the header and is handled as an append. Row 0 exits.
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
            If currow = maxer Then
                stra = MsgBox("Insert Row After Row " & CStr(currow - 1) & " ?", MsgBoxStyle.YesNo, "Contoso Tools")
                If stra = vbNo Then
                    Exit Sub
                End If
            End If
        End If

        '''add row beneath last row in grid
        If currow = maxer Or currow = 1 Then
            ln = maxer
            MSHFlexGrid2.AddItem(CStr(ln))
            open_EstimateDetail()

            edrs.AddNew()

            edrs.Fields(0).Value = maxer

            ' Numeric fields start at 0 so totals never read nulls.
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

            ' The append path adds one grid row in place, with no reload or recalculation of
            ' totals.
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
            Do While edrs.EOF <> True
                If edrs.Fields(0).Value = currow Then

                    edrs.MovePrevious()

                    intloopcnt = edrs.Fields(0).Value

                    Do While edrs.EOF <> True
                        edrs.Fields(0).Value = intloopcnt + 1
                        intloopcnt = intloopcnt + 1
                        edrs.MoveNext()
                    Loop
                    ' After the inner loop reaches EOF, this step back lets the outer MoveNext end
                    ' the scan. The renumbered values no longer equal currow, so nothing is
                    ' matched twice.
                    edrs.MovePrevious()
                End If
                edrs.MoveNext()
            Loop

            close_EstimateDetail()
            'here insert row
            open_EstimateDetail()
            edrs.AddNew()
            ' The new record takes the freed number, so after reload it appears at the selected
            ' grid row.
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

            MSHFlexGrid2.Row = currow
            MSHFlexGrid2.TopRow = intinactiverow
            MSHFlexGrid2.Focus()
            MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)

        End If
    End Sub

    ''' <summary>
    ''' Only grid text is cleared. No detail record is changed here.
    ''' </summary>
    Private Sub EditClear_Click()
        Dim cols, rows As Short
        For rows = MSHFlexGrid2.Row To MSHFlexGrid2.RowSel
            For cols = MSHFlexGrid2.Col To MSHFlexGrid2.ColSel
                MSHFlexGrid2.set_TextMatrix(rows, cols, "")
            Next
        Next
    End Sub

    Public Sub EditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditCopy.Click
        Dim copytext As String
        cellRow = MSHFlexGrid2.Row
        cellCol = MSHFlexGrid2.Col
        stra = MSHFlexGrid2.get_TextMatrix(cellRow, 2)
        ' Assembly and section lines cannot be copied or cut. The error sound signals the refusal.
        If InStr(stra, "ASM:") Then
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)
            Exit Sub
        End If
        If InStr(stra, "SEC:") Then
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)
            Exit Sub
        End If

        ' The selection is reduced to one row, columns 1 to 9, which leaves out the line number.
        ' Clip returns those cells tab-separated.
        MSHFlexGrid2.RowSel = MSHFlexGrid2.Row
        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.ColSel = 9
        copytext = MSHFlexGrid2.Clip
        My.Computer.Clipboard.Clear()

        My.Computer.Clipboard.SetText(copytext)
        ' Both paste entries become usable once the clipboard holds a line.
        EditPaste.Enabled = True
        ToolStripMenuItem23.Enabled = True
    End Sub

    Public Sub EditCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditCut.Click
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
        MSHFlexGrid2.RowSel = MSHFlexGrid2.Row
        ' This flag makes EditDelete_Click show the cut prompt for the single selected row.
        cutvar = True

        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.ColSel = 9
        cuttext = MSHFlexGrid2.Clip
        ' The clipboard is filled before the confirmation. Declining keeps the line, but the text
        ' stays copied and paste stays enabled.
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(cuttext)
        stra = cuttext

        ' Deletion, renumbering and the grid reload are left to the delete handler.
        EditDelete_Click(EditDelete, New System.EventArgs())
        EditPaste.Enabled = True
        ToolStripMenuItem23.Enabled = True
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
        If MSHFlexGrid2.Rows <= 2 Then
            TotalMaterials.Text = ""
            TotalLabor.Text = ""
            TotalTax.Text = ""
            txtTotal.Text = ""
            Exit Sub
        End If
        For r = 2 To MSHFlexGrid2.Rows - 1
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 7)) Then totmat = totmat + CDbl(MSHFlexGrid2.get_TextMatrix(r, 7))
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 8)) Then totlab = totlab + CDbl(MSHFlexGrid2.get_TextMatrix(r, 8))
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 9)) Then tottax = tottax + CDbl(MSHFlexGrid2.get_TextMatrix(r, 9))
        Next
        If hrlyrate = False And IsNumeric(labor_rate) Then totlab = totlab * CDbl(labor_rate)
        TotalMaterials.Text = FormatCurrency(totmat, 2)
        TotalLabor.Text = FormatCurrency(totlab, 2)
        TotalTax.Text = FormatCurrency(tottax, 2)
        txtTotal.Text = FormatCurrency(totmat + totlab + tottax, 2)
        If jobidnumber <> 0 Then
            If eirsdbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
                eirsdbconn.Open(dftprovstring & dftopenstring)
            End If
            If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then eirs.Close()
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = eirsdbconn
            cmd.CommandText = "select * from [EstimateInfo] where [JobId#] = ?"
            cmd.Parameters.Append(cmd.CreateParameter("JobId", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, CDbl(jobidnumber)))
            eirs.Open(cmd, , CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If Not eirs.BOF Then
                eirs.Fields(7).Value = totmat + totlab + tottax
                eirs.Update()
            End If
            eirs.Close()
            eirsdbconn.Close()
        End If
    End Sub
End Class
