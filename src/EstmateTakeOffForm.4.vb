' Event handlers for the estimate take-off form, which save job header text, manage clipboard
' operations on the estimate grid (MSHFlexGrid2) and copy a stored assembly into the current
' estimate. The header text boxes save their values into the estimate record only when they lose
' focus, and only once jobidnumber is nonzero. Choosing a customer runs CreateEst and then unlocks
' the editing menus and buttons. The assembly and customer handlers share module-level scratch
' variables (stra, strb, strx, intx, a, X) and ADODB connections and recordsets that each handler
' opens and closes itself, so nothing stays open between events.
Imports ADODB
Partial Friend Class EstmateTakeOffForm
    Inherits System.Windows.Forms.Form

    Public WithEvents AdditionalJobDescription As System.Windows.Forms.TextBox
    Public WithEvents AssemblyCombo As System.Windows.Forms.ComboBox
    Public WithEvents JobDescription As System.Windows.Forms.TextBox
    Public WithEvents JobName As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Saves the additional description into field 6 of the estimate record. findrecordEI opens
    ''' eirs and close_ei releases it. Any error is cleared silently, so a failed save leaves no
    ''' message.
    ''' </summary>
    Private Sub AdditionalJobDescription_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdditionalJobDescription.LostFocus
        On Error GoTo L0

        ' A jobidnumber of 0 means no estimate exists yet, so there is no record to write.
        If jobidnumber = 0 Then
            Exit Sub
        End If
        AdditionalJobDescription.BackColor = System.Drawing.SystemColors.Window
        Label7.Text = ""
        findrecordEI()

        ' Text is cut to 255 characters before storing, and an empty box is stored as a single
        ' space rather than an empty value.
        If AdditionalJobDescription.Text <> "" Then
            If Len(AdditionalJobDescription.Text) > 255 Then
                AdditionalJobDescription.Text = Microsoft.VisualBasic.Left(AdditionalJobDescription.Text, 255)
            End If
            eirs.Fields(6).Value = AdditionalJobDescription.Text
        Else
            eirs.Fields(6).Value = " "
        End If

        eirs.Update()
        close_ei()

        ' Update and report commands are unlocked only after a total has been calculated.
        If txtTotal.Text <> "" Then
            mnuupdate.Enabled = True
            ReportsProposalsEtc.Enabled = True
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub AdditionalJobDescription_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdditionalJobDescription.TextChanged

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        MaterialsSelectionButton_Click(MaterialsSelectionButton, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Cut: copies the current grid row (columns 1 to 9) to the clipboard as tab-delimited Clip
    ''' text, then deletes the row through EditDelete_Click.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        cellRow = MSHFlexGrid2.Row
        cellCol = MSHFlexGrid2.Col
        stra = MSHFlexGrid2.get_TextMatrix(cellRow, 2)
        ' Rows whose column 2 contains "ASM:" or "SEC:" are assembly or section header rows and
        ' are refused with a beep. InStr returns a nonzero position when the marker appears
        ' anywhere, and that counts as True.
        If InStr(stra, "ASM:") Then
            My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Hand)
            Exit Sub
        Else
            If InStr(stra, "SEC:") Then
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Hand)
                Exit Sub
            End If
        End If
        MSHFlexGrid2.RowSel = MSHFlexGrid2.Row
        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.ColSel = 9
        ' cutvar is set before the delete so the later paste can tell a cut from a copy.
        cutvar = True
        Dim copyvar As String = MSHFlexGrid2.Clip
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(copyvar)
        EditDelete_Click(EditDelete, New System.EventArgs())
        EditPaste.Enabled = True
        ToolStripMenuItem4.Enabled = True
    End Sub

    ''' <summary>
    ''' Copy: the same header-row guard and row selection as the cut, but the row stays in the grid.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        cellRow = MSHFlexGrid2.Row
        cellCol = MSHFlexGrid2.Col
        stra = MSHFlexGrid2.get_TextMatrix(cellRow, 2)
        If InStr(stra, "ASM:") Then
            My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Hand)
            Exit Sub
        Else
            If InStr(stra, "SEC:") Then
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Hand)
                Exit Sub
            End If
        End If
        MSHFlexGrid2.RowSel = MSHFlexGrid2.Row
        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.ColSel = 9
        Dim copyvar As String = MSHFlexGrid2.Clip
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(copyvar)
        EditPaste.Enabled = True
        ToolStripMenuItem4.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        EditPaste_Click(EditPaste, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Selects every non-fixed cell by anchoring at row 1, column 1 and extending to the last row
    ''' and column. It also serves the EditSelect menu.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click, EditSelect.Click
        MSHFlexGrid2.Row = 1
        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.RowSel = MSHFlexGrid2.Rows - 1
        MSHFlexGrid2.ColSel = MSHFlexGrid2.Cols - 1
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        EditInsert_Click(EditInsert, New System.EventArgs())
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        EditDelete_Click(EditDelete, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Sends grid focus through the Enter handler so both events run the same setup code.
    ''' </summary>
    Private Sub MSHFlexGrid2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSHFlexGrid2.GotFocus
        MSHFlexGrid2_Enter(MSHFlexGrid2, New System.EventArgs())
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' Records the form size when a drag-resize starts. ResizeEnd puts that size back, so the form
    ''' returns to its starting size when the drag ends.
    ''' </summary>
    Private Sub EstmateTakeOffForm_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        sizee = Me.Size
    End Sub

    Private Sub EstmateTakeOffForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        Me.Size = sizee
    End Sub

    Private Sub JobDescription_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles JobDescription.LostFocus
        On Error GoTo L0

        If jobidnumber = 0 Then
            Exit Sub
        End If
        JobDescription.BackColor = System.Drawing.SystemColors.Window
        Label7.Text = ""
        findrecordEI()

        If JobDescription.Text <> "" Then
            If Len(JobDescription.Text) > 255 Then
                JobDescription.Text = Microsoft.VisualBasic.Left(JobDescription.Text, 255)
            End If
            eirs.Fields(4).Value = JobDescription.Text
        Else
            eirs.Fields(4).Value = " "
        End If

        eirs.Update()
        close_ei()

        If txtTotal.Text <> "" Then
            mnuupdate.Enabled = True
            ReportsProposalsEtc.Enabled = True
        End If

        Exit Sub
L0:
        MsgBox(Err.Description)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Saves the job name into field 3. This handler has no error trap and closes eirs and its
    ''' connection directly instead of calling close_ei.
    ''' </summary>
    Private Sub JobName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles JobName.LostFocus
        If jobidnumber = 0 Then
            Exit Sub
        End If
        JobName.BackColor = System.Drawing.SystemColors.Window
        findrecordEI()

        If JobName.Text <> "" Then
            If Len(JobName.Text) > 255 Then
                JobName.Text = Microsoft.VisualBasic.Left(JobName.Text, 255)
            End If
            eirs.Fields(3).Value = JobName.Text
        Else
            eirs.Fields(3).Value = " "
        End If

        eirs.Update()
        eirs.Close()
        eirsdbconn.Close()

        If txtTotal.Text <> "" Then
            mnuupdate.Enabled = True
            ReportsProposalsEtc.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A cell editor floating over the grid would no longer line up with its cell after scrolling,
    ''' so it is hidden.
    ''' </summary>
    Private Sub MSHFlexGrid2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSHFlexGrid2.Scroll
        If CellEditor.Visible = True Then
            hidecelleditor(False)
        End If
    End Sub
    ''' <summary>
    ''' Adds the chosen assembly to the current job. It reads the assembly header from AssemblyInfo,
    ''' gives it a name unique within this job, inserts an EstAsmInfo header row, copies every
    ''' AssemblyDetail line into EstAssemblyDetail linked by the new header ID, appends a grid row
    ''' and opens EstAssemblyDetail.
    ''' </summary>
    Private Sub AssemblyCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AssemblyCombo.SelectedIndexChanged

        If Trim(AssemblyCombo.Text) = "" Then
            AssemblyCombo.Focus()
            Exit Sub
        End If
        ' The combo is hidden and disabled, and Frame7 is shown, while the copy runs.
        AssemblyCombo.Enabled = False
        stra = AssemblyCombo.Text
        AssemblyCombo.BackColor = System.Drawing.SystemColors.Window
        AssemblyCombo.Enabled = False
        AssemblyCombo.Visible = False
        Frame2(1).Visible = False
        Frame7.Visible = True

        If aidbconn.State = 1 Then aidbconn.Close()
        aidbconn.Open(dftprovstring & dftopenstring)
        ' Single quotes in the name are doubled so the name can be embedded in the SQL string
        ' literal.
        airs.Open("select * from AssemblyInfo where Name ='" & Replace(stra, "'", "''") & "'", aidbconn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
        ' On an exact name match, field 0 (the assembly key used for the detail query), the
        ' description and fields 9 and 10 are kept. Null values become a space or an empty string.
        If airs.Fields(1).Value = stra Then
            intx = airs.Fields(0).Value
            If Not IsDBNull(airs.Fields(2).Value) Then
                asm_desc = airs.Fields(2).Value
            Else
                asm_desc = " "
            End If
            If Not IsDBNull(airs.Fields(9).Value) Then
                stra6 = airs.Fields(9).Value
            Else
                stra6 = ""
            End If
            If Not IsDBNull(airs.Fields(10).Value) Then
                stra7 = airs.Fields(10).Value
            Else
                stra7 = ""
            End If
            airs.MoveLast()
        End If

        airs.Close()
        If aidbconn.State = 0 Then aidbconn.Open(dftprovstring & dftopenstring)
        If airs.State = 1 Then airs.Close()
        airs.Open("select * from EstAsmInfo Where jobid =" & CStr(jobidnumber), aidbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

        If airs.BOF Then
            GoTo SOM
        End If

        ' Name uniqueness loop. If "ASM: " plus the candidate name already exists for this job,
        ' the candidate is rebuilt from the original name cut to 45 characters plus "-#" and a
        ' counter, and the scan restarts from the first row. For example, with "Wall" and
        ' "Wall-#2" already present, the loop tries "Wall-#2", then settles on "Wall-#3".
        strb = stra
        a = 2
L0:
        airs.MoveFirst()
        Do Until airs.EOF
            X = airs.RecordCount
            strx = "ASM: " & strb
            If strx = airs.Fields(0).Value Then
                ' strb is reset to the original name each time, so suffixes replace one another
                ' and do not pile up as "-#2-#3".
                strb = stra
                If Len(strb) > 45 Then
                    strb = Microsoft.VisualBasic.Left(strb, 45)
                End If
                strb = strb & "-#" & CStr(a)
                a = a + 1
                GoTo L0
            End If
            airs.MoveNext()
        Loop
        stra = strb
' With no existing assemblies for the job, the original name is used as is.
SOM:
        airs.Close()
        airs.Open("select * from EstASMInfo", aidbconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

        ' The new header stores the prefixed name, the description, the job ID and the optional
        ' fields 9 and 10. After Update, field 8 is read back as EAId and links the detail rows
        ' copied below.
        airs.AddNew()

        strx = "ASM: " & stra
        a = Len(strx)
        airs.Fields(0).Value = strx
        airs.Fields(1).Value = asm_desc
        airs.Fields(7).Value = jobidnumber
        If stra6 <> "" Then airs.Fields(9).Value = stra6
        If stra7 <> "" Then airs.Fields(10).Value = stra7
        airs.Update()
        EAId = airs.Fields(8).Value
        airs.Close()
        aidbconn.Close()

        If addbconn.State = 0 Then addbconn.Open(dftprovstring & dftopenstring)
        If adrs.State = 1 Then adrs.Close()
        adrs.Open("select * from AssemblyDetail where [job id] = " & CStr(intx) & " order by tag", addbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

        ' An assembly with no detail lines cannot be used. The header row just inserted is deleted
        ' again by its ID#, and the add controls are restored so the user can choose again.
        If (adrs.BOF) Then
            adrs.Close()
            addbconn.Close()
            MsgBox("Assembly Not Complete! Unable to process.", MsgBoxStyle.OkOnly, "Northwind Desk Tools")
            open_key(airs, aidbconn, "select * from EstAsmInfo where [ID#] = ?", EAId)
            If Not airs.BOF Then airs.Delete()
            airs.Close()
            aidbconn.Close()
            AssemblyButton.Visible = True
            AddSecButton.Visible = True
            Frame2(1).Visible = False
            Frame7.Visible = False
            AssemblyCombo.Text = ""
            Exit Sub
        End If
        adrs.MoveFirst()

        If eddbconn.State = 0 Then eddbconn.Open(dftprovstring & dftopenstring)
        If edrs.State = 1 Then edrs.Close()
        ' The destination is opened dynamic and optimistic so rows can be appended with AddNew.
        edrs.Open("select * from [EstAssemblyDetail]", eddbconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        ' Copied lines are renumbered from 1 in field 0, in the source's tag order.
        ln = 1
        ReDim datasrcstr(adrs.Fields.Count)
        X = adrs.RecordCount
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = CInt(X)
        ProgressBar1.Value = 0

        Do While Not adrs.EOF

            ' Null source fields are recorded as "0" in datasrcstr. The copy below reads adrs
            ' directly, not datasrcstr.
            For a = 0 To CShort(adrs.Fields.Count - 1)
                If IsDBNull(adrs.Fields(a).Value) Then
                    datasrcstr(a) = CStr(0)
                Else
                    datasrcstr(a) = adrs.Fields(a).Value
                End If
            Next

            ' Fields 1 to 14 and 16 are copied as they are, field 15 is not written, and field 17
            ' points each line at the new EstAsmInfo header.
            edrs.AddNew()
            edrs.Fields(0).Value = ln
            edrs.Fields(1).Value = adrs.Fields(1).Value
            edrs.Fields(2).Value = adrs.Fields(2).Value
            edrs.Fields(3).Value = adrs.Fields(3).Value
            edrs.Fields(4).Value = adrs.Fields(4).Value
            edrs.Fields(5).Value = adrs.Fields(5).Value
            edrs.Fields(6).Value = adrs.Fields(6).Value
            edrs.Fields(7).Value = adrs.Fields(7).Value
            edrs.Fields(8).Value = adrs.Fields(8).Value
            edrs.Fields(9).Value = adrs.Fields(9).Value
            edrs.Fields(10).Value = adrs.Fields(10).Value
            edrs.Fields(11).Value = adrs.Fields(11).Value
            edrs.Fields(12).Value = adrs.Fields(12).Value
            edrs.Fields(13).Value = adrs.Fields(13).Value
            edrs.Fields(14).Value = adrs.Fields(14).Value
            edrs.Fields(16).Value = adrs.Fields(16).Value
            edrs.Fields(17).Value = EAId
            edrs.Update()
            ln = ln + 1
            adrs.MoveNext()
            ' The progress bar maximum is the source record count, so it fills with one step per
            ' copied line.
            ProgressBar1.Value = ProgressBar1.Value + 1
        Loop

        AssemblyButton.Visible = True
        AddSecButton.Visible = True
        Frame2(1).Visible = False
        Frame7.Visible = False
        adrs.Close()
        edrs.Close()
        eddbconn.Close()
        addbconn.Close()

        ' Before AddItem, Rows is the index the new row will get. crow is held at no less than 2,
        ' and the new row shows its number in column 0 and the prefixed assembly name in column 2.
        SourceRowVariable = CShort(MSHFlexGrid2.Rows - 1)
        returnflag = 2
        crow = MSHFlexGrid2.Rows
        If crow < 2 Then crow = 2

        MSHFlexGrid2.AddItem(CStr(crow - 1))
        MSHFlexGrid2.set_TextMatrix(crow, 2, strx)

        ' EstAssemblyDetail is closed first if it is already open, so it reopens showing the new
        ' assembly.
        If EstAssemblyDetail.Visible = True Then
            EstAssemblyDetail.Close()
        End If
        EstAssemblyDetail.Show()

    End Sub

    ''' <summary>
    ''' Runs when a customer is chosen, unless fis is set. The combo is swapped for a read-only
    ''' TextBox1 showing the name, an estimate is created, and then editing controls are enabled.
    ''' </summary>
    Private Sub CustomerName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomerName.SelectedIndexChanged
        If fis = True Then Exit Sub
        If CustomerName.Text <> "" Then
            JobName.ReadOnly = False
            JobName.Enabled = True
            CustomerName.Enabled = False

            CustomerName.Visible = False
            TextBox1.Visible = True
            TextBox1.Text = CustomerName.Text
            TextBox1.ReadOnly = True
            TextBox1.BackColor = System.Drawing.SystemColors.Window

            JobName.Focus()
            ' In shareware mode, the last EstimateInfo row by JobId# supplies field 1, and 635 is
            ' subtracted from it to give the count shown. For example, 645 gives 10, which only
            ' shows the reminder, while 651 gives 16, which shows the stronger message and closes
            ' the form.
            If shareware = True Then
                If cidbconn.State = 0 Then cidbconn.Open(dftprovstring + dftopenstring)
                If cirs.State = 1 Then cirs.Close()

                cirs.Open("select * from [EstimateInfo]order by [JobId#] ", cidbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
                If Not cirs.BOF Then
                    cirs.MoveLast()
                    intx = cirs.Fields(1).Value
                    inty = intx - 635
                    If inty > 15 Then
                        MsgBox("Thank You for using the Shareware Version of" + Chr(13) + "Northwind Desk Tools - Simply Estimating " + Chr(13) + _
                            "You have created " + CStr(inty) + " Estimates." + Chr(13) + "If you wish to contine using this software " + Chr(13) + _
                            "you will need to Register this software.", MsgBoxStyle.OkOnly, "Northwind Desk Tools")
                        cirs.Close()
                        cidbconn.Close()
                        Me.Cursor = Cursors.Arrow
                        Frame2(0).Cursor = Cursors.Arrow
                        Me.Close()
                        Exit Sub
                    ElseIf inty > 7 Then
                        MsgBox("You have created " + CStr(inty) + " Estimates." + Chr(13) + _
                            "Thank You For Using The Shareware Version of" + Chr(13) + _
                             "Northwind Desk Tools - Simply Estimating " + Chr(13) + "If you wish to contine using this software " + _
                             Chr(13) + "please Register this software.", MsgBoxStyle.OkOnly, "Northwind Desk Tools")
                    End If
                End If
                cirs.Close()
                cidbconn.Close()
            End If

            ' CreateEst signals a cancelled estimate through the cancelled flag. In that case the
            ' customer combo is cleared and shown again so another choice can be made.
            cancelled = False
            CreateEst()
            If cancelled = True Then
                CustomerName.Text = ""
                CustomerName.Enabled = True
                CustomerName.Visible = True
                TextBox1.Visible = False
                CustomerName.Focus()
                Me.Cursor = Cursors.Arrow
                Frame2(0).Cursor = Cursors.Arrow
                Exit Sub
            End If
            ' A new customer cannot be added while an estimate is in progress, so only editing of
            ' the current customer stays available.
            NewCustomerButton.Enabled = False
            EditCustomerButton.Enabled = True

            LoadDataSource.Enabled = True
            mnuNewAssembly.Enabled = True
            mnuEDditAssembly.Enabled = True
            mnuInsertassembly.Enabled = True
            mnuAddSec.Enabled = True
            mnuCustEdit.Enabled = True
            mnuSelect.Enabled = True
            MaterialsSelectionButton.Enabled = True
            AssemblyButton.Enabled = True
            AddSecButton.Enabled = True
            mnut1.Enabled = True
            mnut2.Enabled = True
            mnul1.Enabled = True
            mnul2.Enabled = True
            Label8.Enabled = True
            JobName.Enabled = True
            JobDescription.Enabled = True
            JobName.Focus()

            Me.Cursor = Cursors.Arrow
            Frame2(0).Cursor = Cursors.Arrow
            Exit Sub
        End If
        ' With no customer text, focus stays on the combo and the cursors are reset.
        CustomerName.Focus()
        Me.Cursor = Cursors.Arrow
        Frame2(0).Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' A wait cursor is shown until the modal dialog closes. The same pattern is used for Form5 and
    ''' Form8 below.
    ''' </summary>
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Me.Cursor = Cursors.WaitCursor
        Form1.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        Me.Cursor = Cursors.WaitCursor
        Form5.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Me.Cursor = Cursors.WaitCursor
        Form8.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub
End Class
