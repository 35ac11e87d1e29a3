Imports System.Data.OleDb
Imports ADODB

Partial Class EstmateTakeOffForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        Dim wa As String
        If CheckBox1.Checked = True Then

            findrecord(TextBox1.Text)
            If cirs.BOF = True Then Exit Sub

            ' Null fields are skipped, so only present parts appear; fields 1 to 3 each end a
            ' line, while 4 and 5 share the last line, two spaces apart.
            If IsDBNull(cirs.Fields(1).Value) = True Then

            Else
                wa = cirs.Fields(1).Value & vbCrLf
            End If
            If IsDBNull(cirs.Fields(2).Value) = True Then

            Else
                wa = wa + cirs.Fields(2).Value & vbCrLf
            End If
            If IsDBNull(cirs.Fields(3).Value) = True Then

            Else
                wa = wa + cirs.Fields(3).Value & vbCrLf
            End If
            If IsDBNull(cirs.Fields(4).Value) = True Then

            Else
                wa = wa + cirs.Fields(4).Value & "  "
            End If
            If IsDBNull(cirs.Fields(5).Value) = True Then

            Else
                wa = wa + cirs.Fields(5).Value
            End If

        Else
            ' Unticking writes a single space rather than an empty string.
            wa = " "
        End If

        JobName.Text = wa
        ' Setting Text does not raise LostFocus, so the handler is called directly to apply its
        ' work to the new text.
        JobName_LostFocus(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Without a name this opens edrs, updatable, on the job's detail lines in Tag order, as
    ''' EditInsert_Click needs for renumbering.
    ''' </summary>
    Public Sub findrecord()
        open_EstimateDetail()
    End Sub

    Public Sub findrecord(ByVal _name As String)


        Dim strsel As String

        'Create a connection to the database using the connection string.

        If cidbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            cidbconn.Open(dftprovstring & dftopenstring)
        End If

        'Close the Recordset.  This ends any previous activities
        'done with the table and allows the Recordset to be reused.

        If cirs.State = ADODB.ObjectStateEnum.adStateOpen Then
            cirs.Close()
        End If


        ' Single quotes are doubled so a name with an apostrophe stays one SQL string literal,
        ' e.g. Jo's Bakery becomes 'Jo''s Bakery'.
        strsel = "select * from [CustomerInfo]" & " where CustomerName = '" + Replace(_name, "'", "''") + "'"
        'Open the Recordset with the SQL statement. The
        'Recordset is written to use the Connection to the
        'database.
        cirs.Open(strsel, cidbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

        'Check for no records
        If cirs.BOF = True Then
            MsgBox("no matching records.", MsgBoxStyle.OkOnly, "ZalveNex")
            Exit Sub
        End If

    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Me.Cursor = Cursors.WaitCursor
        ppc_pc = True
        If EstimateViewEditForm2.Visible = True Then
            Y = ShowWindow(EstimateViewEditForm2.Handle.ToInt32, 10)
        Else
            EstimateViewEditForm2.Show()
        End If

        ' The main window goes back first so the view window ends up above it.
        ZalveNex.SendToBack()

        EstimateViewEditForm2.BringToFront()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Double-clicking the quantity, description, unit, price, labor or tax cell of a line opens
    ''' the cell editor on it.
    ''' </summary>
    Private Sub MSHFlexGrid2_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.DblClick
        If MSHFlexGrid2.Col = 0 Or MSHFlexGrid2.Col > 6 Then Exit Sub
        If MSHFlexGrid2.Row < 2 Then
            Beep()
            Exit Sub
        End If
        ShowCellEditor()
    End Sub

    ''' <summary>
    ''' Lays CellEditor (which shares FlexgridFrame with the grid) over the current cell, holding the
    ''' cell's text, and gives it the focus. The grid gives the cell position in twips.
    ''' </summary>
    Sub ShowCellEditor()
        cellRow = MSHFlexGrid2.Row
        CellEditor.SetBounds(MSHFlexGrid2.Left + Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(MSHFlexGrid2.CellLeft), MSHFlexGrid2.Top + Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(MSHFlexGrid2.CellTop), Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(MSHFlexGrid2.CellWidth), Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(MSHFlexGrid2.CellHeight))
        CellEditor.Text = MSHFlexGrid2.get_TextMatrix(MSHFlexGrid2.Row, MSHFlexGrid2.Col)
        CellEditor.Visible = True
        CellEditor.BringToFront()
        CellEditor.Focus()
        CellEditor.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter keeps the edit and Escape drops it; either way the grid has the focus again.
    ''' </summary>
    Private Sub CellEditor_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CellEditor.KeyPress
        If eventArgs.KeyChar = Chr(13) Or eventArgs.KeyChar = Chr(27) Then
            hidecelleditor(eventArgs.KeyChar = Chr(13))
            MSHFlexGrid2.Focus()
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Leaving the editor another way (mouse, Tab) keeps the edit.
    ''' </summary>
    Private Sub CellEditor_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CellEditor.Leave
        If CellEditor.Visible = True Then hidecelleditor(True)
    End Sub

    Private Sub MSHFlexGrid2_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.LeaveCell
        MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFC0)
    End Sub

    Private Sub MSHFlexGrid2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.Leave
        EditMenu.Enabled = False
    End Sub

    ''' <summary>
    ''' In time mode the Total Labor tip gives the labor units the total is priced from.
    ''' </summary>
    Private Sub TotalLabor_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TotalLabor.MouseMove
        If hrlyrate = False Then
            ToolTip1.SetToolTip(TotalLabor, Total_Labor & " labor/units")
        Else
            ToolTip1.SetToolTip(TotalLabor, "Labor Totals")
        End If
    End Sub

    ''' <summary>
    ''' Return/Enter in the customer box picks the customer whose name was typed.
    ''' </summary>
    Private Sub CustomerName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CustomerName.KeyPress
        If eventArgs.KeyChar = Chr(13) Then CustomerName.SelectedIndex = CustomerName.FindStringExact(CustomerName.Text)
    End Sub

    ''' <summary>
    ''' As in the section window, entering a box or button marks it and leaving unmarks it.
    ''' </summary>
    Private Sub MaterialsSelectionButton_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaterialsSelectionButton.Enter, CellEditor.Enter, CustomerName.Enter
        eventSender.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
    End Sub

    Private Sub MaterialsSelectionButton_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaterialsSelectionButton.Leave
        MaterialsSelectionButton.BackColor = System.Drawing.SystemColors.Control
    End Sub

    Private Sub CustomerName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CustomerName.Leave
        CustomerName.BackColor = System.Drawing.SystemColors.Window
    End Sub

    ''' <summary>
    ''' A click in the grid marks the cell it lands on and turns the Edit menu on, as entering does.
    ''' </summary>
    Private Sub MSHFlexGrid2_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_MouseUpEvent) Handles MSHFlexGrid2.MouseUpEvent
        MSHFlexGrid2_Enter(MSHFlexGrid2, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' The small scroll bar over the job description switches between it and the additional
    ''' job description, which share one place on the form.
    ''' </summary>
    Private Sub HScroll1_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HScroll1.ValueChanged
        Frame8.Visible = Not Frame8.Visible
        Frame1.Visible = Not Frame8.Visible
    End Sub

    Private Sub Label8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label8.Click
        JobStatusSummary.ShowDialog()
    End Sub

    Private Sub EditCustomerButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditCustomerButton.Click, mnuCustEdit.Click
        EstCustomerEdit.ShowDialog()
    End Sub

    ''' <summary>
    ''' Picks another .est as the data source (it becomes the default, as in EstSecForm), so the
    ''' materials picker is closed to load it afresh.
    ''' </summary>
    Private Sub LoadDataSource_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LoadDataSource.Click
        matselect_close()
        OpenFileDialog1.Title = "Select Default DataSource"
        OpenFileDialog1.InitialDirectory = app_path
        OpenFileDialog1.Filter = "DataSource Files|*.est"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            strFullPathName = OpenFileDialog1.FileName
            get_filename(strFullPathName)
            Call SaveDataSource(strFullPathName, strFileName)
        End If
        FlexgridFrame.Text = "DataSource = -> " & datapath
    End Sub

    Private Sub mnuEDditAssembly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEDditAssembly.Click
        matselect_close()
        AsemblyEditForm.Show()
    End Sub

    Private Sub mnuAss_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAss.Click
        stra = "AssemblyHelp.rtf"
        HelpForm.Show()
    End Sub

    Private Sub mnuDataSource_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataSource.Click
        stra = "Datasources.rtf"
        HelpForm.Show()
    End Sub

    ''' <summary>
    ''' Materials Summary of this job (jobidnumber, customer CNS), by country as the section and
    ''' assembly reports are; the report returns to this window.
    ''' </summary>
    Private Sub mnuEstReport2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEstReport2.Click
        ReturnForm = Me
        If CountryCode = "AU" Or CountryCode = "USA" Then
            MaterialReport2A.Show()
        ElseIf CountryCode = "ZA" Then
            MaterialReport2AZA.Show()
        ElseIf CountryCode = "UK" Then
            MaterialReport2AUK.Show()
        End If
    End Sub

    Private Sub mnuUpdateResale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdateResale.Click
        mnuUpdateCost_Click(mnuUpdateResale, eventArgs)
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        matselect_close()
        Me.Close()
    End Sub

End Class
