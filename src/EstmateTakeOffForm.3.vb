Imports ADODB

Partial Friend Class EstmateTakeOffForm
    Inherits System.Windows.Forms.Form

	Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents AddSecButton As System.Windows.Forms.Button
	Public WithEvents AssemblyButton As System.Windows.Forms.Button

    Sub mnuPrintSec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintSec.Click
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' AU and USA share Form6. IE and other codes show nothing.
        If CountryCode = "AU" Then
            Form6.Show()
        ElseIf CountryCode = "ZA" Then
            Form6ZA.Show()
        ElseIf CountryCode = "USA" Then
            Form6.Show()
        ElseIf CountryCode = "UK" Then
            Form6UK.Show()
        End If
        Cursor = Cursors.Default
    End Sub

    Sub mnuProposal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProposal.Click
        'abort if no records
        If txtTotal.Text = "" Then Exit Sub
        matselect_close()
        ' Any runtime error from here on jumps to close_record, which closes the record and
        ' connection only if they are open (State 1 is adStateOpen).
        On Error GoTo close_record
        ' ShowDialog cannot be called on a form that is already shown modelessly, so any open
        ' PaymentTerms is closed first.
        If PaymentTerms.Visible Then PaymentTerms.Close()
        PaymentTerms.ShowDialog()
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        findrecordEI()
        If eirs.BOF Then
            MsgBox("File Not Found!  Aborting Process.", MsgBoxStyle.OkOnly, "Fabrikam Tools")
            Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        ' Field 7 is overwritten only for the duration of the proposal; d1 keeps the original
        ' amount so it can be written back afterwards.
        stra = eirs.Fields(7).Value
        d1 = eirs.Fields(7).Value
        X = eirs.Fields(7).Value
        d2 = FormatNumber(X, 2)
        ' Int truncates rather than rounds, so 1234.99 becomes 1234 and strb "1234.00"; a negative
        ' amount such as -5.5 becomes -6.
        d2 = Int(d2)
        strb = d2 & ".00"
        Dim tempdata As Decimal = FormatCurrency(X, 2)
        stra = Number2String(tempdata)
        ' Aborts before anything is written if strb is not a whole number, if the converted text
        ' is blank, or if strc is blank; strc must already hold text when this handler runs.
        If Not (Trim(strb) = Int(strb)) Or Trim(stra) = "" Or Trim(strc) = "" Then
            MsgBox("Error During Operation - Aborting Operation.", MsgBoxStyle.OkOnly, "Fabrikam Tools")
            Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        eirs.Fields(7).Value = strb
        eirs.Fields(8).Value = stra
        eirs.Fields(9).Value = strc
        eirs.Update()
        ' Re-reads the record so the stored amount can be compared with the truncated value before
        ' any proposal form opens.
        findrecordEI()
        If eirs.Fields(7).Value <> Int(d2) Then
            MsgBox("An Error has occured and the operation is being aborted.", MsgBoxStyle.OkOnly, "Fabrikam Tools")
        Else
            eirs.Close()
            eirsdbconn.Close()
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

            findrecordEI()
        End If
        ' Runs on both paths. After a mismatch the record is still open from the re-read; after a
        ' proposal it was reopened by the findrecordEI call above.
        eirs.Fields(7).Value = d1
        eirs.Update()
        eirs.Close()
        eirsdbconn.Close()
        BringToFront()
        Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
close_record:
        Err.Clear()
        If eirs.State = 1 Then eirs.Close()
        If eirsdbconn.State = 1 Then eirsdbconn.Close()
        BringToFront()
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub


    Sub mnusec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnusec.Click
        ' HelpForm is shown after stra is set, so the topic file name must be assigned first.
        stra = "Sections.rtf"
        HelpForm.Show()
    End Sub
    Sub mnuSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelect.Click
        ' Reuses the button handler so the menu and the button behave the same.
        MaterialsSelectionButton_Click(MaterialsSelectionButton, New System.EventArgs)
    End Sub
    Private Sub mnusummary_Click()
        stra = "Estimate Summary.rtf"
        HelpForm.Show()
    End Sub

    Sub mnusetrate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnusetrate.Click
        form_id = 1
        Form2.ShowDialog()
        Call mnul2_Click(mnul2, New System.EventArgs())
        mnuhello.Visible = True
        mnuhello.Text = "    Labor Rate = " & labor_rate
        Label6.Text = "Periods Of Time  @  " & labor_rate & "/hr"
        Call update_sec_ASM()
        recaculate_flexgridTotals()
        ' The update and report menus are enabled only once the estimate has a total.
        If txtTotal.Text <> "" Then
            mnuupdate.Enabled = True
            ReportsProposalsEtc.Enabled = True
        End If
    End Sub

    Sub mnut1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnut1.Click
        ' Re-selecting the default tax option is a no-op, so the record is not rewritten.
        If mnut1.Checked = True Then Exit Sub
        mnut1.Checked = True
        mnut2.Checked = False
        If eirsdbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            eirsdbconn.Open(dftprovstring & dftopenstring)
        End If
        If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then eirs.Close()
        eirs.Open("select * from [EstimateInfo] where [JobId#]  =  " & jobidnumber,
                  eirsdbconn,
                  CursorTypeEnum.adOpenDynamic,
                  LockTypeEnum.adLockOptimistic)
        ' MoveFirst raises an error if no EstimateInfo row exists for the job.
        eirs.MoveFirst()
        ' The "ds" mode clears the rate in field 15; "sr" in mnut2 stores it there. Totals are
        ' recalculated after the flag changes so they use the new mode.
        eirs.Fields(14).Value = "ds"
        eirs.Fields(15).Value = System.DBNull.Value
        eirs.Update()
        eirs.Close()
        eirsdbconn.Close()
        specify_tax = False
        recalculate_EstDetailTotals()
        recaculate_flexgridTotals()
        mnusetrate.Visible = False
        mnuhello.Visible = False
    End Sub

    Sub mnut2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnut2.Click
        ' Form2 is made afresh for the tax rate and again after it, so neither the labor rate
        ' nor the tax titles carry over to the next use.
        Form2.Dispose()
        Form2.Text = "Enter Tax Rate."
        Form2.Label2.Text = "Enter Tax Rate"
        ' No form_id of a labor rate, so OK leaves the labor rates alone.
        form_id = 0
        Form2.ShowDialog()
        ' Reads the rate that Form2 left in the shared stra.
        tax_rate = stra
        Form2.Dispose()
        mnut2.Checked = True
        mnut1.Checked = False
        If eirsdbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            eirsdbconn.Open(dftprovstring & dftopenstring)
        End If
        If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then eirs.Close()
        eirs.Open("select * from [EstimateInfo] where [JobId#]  =  " & jobidnumber,
                  eirsdbconn,
                  CursorTypeEnum.adOpenDynamic,
                  LockTypeEnum.adLockOptimistic)
        eirs.MoveFirst()
        eirs.Fields(14).Value = "sr"
        eirs.Fields(15).Value = tax_rate
        eirs.Update()
        eirs.Close()
        eirsdbconn.Close()
        specify_tax = True
        recalculate_EstDetailTotals()
        recaculate_flexgridTotals()
    End Sub

    Sub mnuTimeMat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTimeMat.Click
        stra = "TMBillingHelp.rtf"
        HelpForm.Show()
    End Sub

    Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuupdate.Click
    End Sub

    Sub mnuUpdateCost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdateCost.Click
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        matselect_close()
        If eddbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            eddbconn.Open(dftprovstring & dftopenstring)
        End If
        If edrs.State = ADODB.ObjectStateEnum.adStateOpen Then edrs.Close()
        ' A static cursor is needed for RecordCount to give a real count, which sizes the progress
        ' bar at one step per detail row.
        edrs.Open("select * from [EstimateDetail] where [job id] = " & jobidnumber & " Order By Tag",
                  eddbconn,
                  CursorTypeEnum.adOpenStatic,
                  LockTypeEnum.adLockOptimistic)
        X = edrs.RecordCount
        ' The section and assembly buttons stay hidden while rows are being rewritten, and they
        ' reappear at the end.
        AssemblyButton.Visible = False
        AddSecButton.Visible = False
        Frame7.Text = "Updating    "
        Frame7.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = X
        ProgressBar1.Value = 0
        If dbestconn.State = ADODB.ObjectStateEnum.adStateOpen Then dbestconn.Close()
        dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close()
        rsest.Open("select * from items Order By SectionNumber, Tag", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        X = rsest.RecordCount
        If Not (edrs.BOF And edrs.EOF) Then edrs.MoveFirst()

        ' For every detail row with a non-null field 4, the whole catalog is scanned, so the work
        ' is detail rows times catalog rows. The match is on the text that fills the grid's
        ' Description column. When several catalog items match, the last one in SectionNumber, Tag
        ' order wins. Rows with a null field 4 keep their prices.
        Do Until edrs.EOF
            If Not IsDBNull(edrs.Fields(4).Value) Then
                rsest.MoveFirst()
                Do Until rsest.EOF
                    If Not IsDBNull(rsest.Fields(3).Value) Then
                        If rsest.Fields(3).Value = edrs.Fields(4).Value Then
                            ' Catalog fields 5-7 go to detail fields 6-8, which the grid shows as
                            ' price/unit, labor and tax %.
                            edrs.Fields(6).Value = rsest.Fields(5).Value
                            ' Resale prices carry the item's markup percent: 10.00 with 25 gives 12.50.
                            If eventSender Is mnuUpdateResale AndAlso Not IsDBNull(rsest.Fields(5).Value) AndAlso Not IsDBNull(rsest.Fields(12).Value) Then edrs.Fields(6).Value = rsest.Fields(5).Value + (rsest.Fields(5).Value * (rsest.Fields(12).Value / 100))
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
            ProgressBar1.Value = ProgressBar1.Value + 1
        Loop
        rsest.Close()
        dbestconn.Close()
        edrs.Close()
        eddbconn.Close()
        Frame7.Visible = False

        findrecordEI()
        eirs.Fields(5).Value = DefaultDSId
        eirs.Update()
        close_ei()
        ' Resets the grid to a header row plus one blank row. AddItem appends, so the data starts
        ' at row 2, and inta starts there.
        MSHFlexGrid2.Cols = 10
        MSHFlexGrid2.Rows = 2
        MSHFlexGrid2.FixedRows = 1
        If hrlyrate = True Then
            ' A leading "|" leaves the fixed column 0 header blank, "<" and ">" set left and right
            ' alignment, and the two headers differ only in column 5.
            stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
            MSHFlexGrid2.FormatString = stra
        Else
            stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax"
            MSHFlexGrid2.FormatString = stra
        End If
        set_cols()
        open_EstimateDetail()
        If Not (edrs.BOF And edrs.EOF) Then edrs.MoveFirst()
        inta = 2
        Do Until edrs.EOF
            MSHFlexGrid2.AddItem(CStr(inta - 1))
            MSHFlexGrid2.set_TextMatrix(inta, 0, edrs.Fields(0).Value)
            ' Text columns get " " for null and numeric columns get 0.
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
        close_EstimateDetail()
        recaculate_flexgridTotals()
        intx = MSHFlexGrid2.Rows - 1
        ' Formatting runs after the totals are recalculated. Price/unit gets 4 decimals and Total
        ' Mat gets 2, each with a leading digit, parentheses for negatives and digit grouping.
        For a = 2 To intx
            If MSHFlexGrid2.get_TextMatrix(a, 4) <> "" Then MSHFlexGrid2.set_TextMatrix(a, 4, FormatCurrency(MSHFlexGrid2.get_TextMatrix(a, 4), 4, TriState.True, TriState.True, TriState.True))
            If MSHFlexGrid2.get_TextMatrix(a, 7) <> "" Then MSHFlexGrid2.set_TextMatrix(a, 7, FormatCurrency(MSHFlexGrid2.get_TextMatrix(a, 7), 2, TriState.True, TriState.True, TriState.True))
        Next

        ' The red caption and "cost" mark the grid as showing catalog cost pricing.
        pricing = "cost"
        FlexgridFrame.ForeColor = Color.Red
        FlexgridFrame.Text = "DataSource = -> " & datapath & "                   " & "Cost Pricing"
        If eventSender Is mnuUpdateResale Then
            pricing = "resale"
            FlexgridFrame.ForeColor = Color.Black
            FlexgridFrame.Text = "DataSource = -> " & datapath
        End If

        AssemblyButton.Visible = True
        AddSecButton.Visible = True
        Cursor = System.Windows.Forms.Cursors.Arrow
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
    ''' Reopens the detail rows fresh with the same query and cursor as the price update, ordered by
    ''' Tag.
    ''' </summary>
    Sub open_EstimateDetail()
        If eddbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            eddbconn.Open(dftprovstring & dftopenstring)
        End If
        If edrs.State = ADODB.ObjectStateEnum.adStateOpen Then edrs.Close()
        edrs.Open("select * from [EstimateDetail] where [job id] = " & jobidnumber & " Order By Tag",
                  eddbconn,
                  CursorTypeEnum.adOpenStatic,
                  LockTypeEnum.adLockOptimistic)
    End Sub

    Sub mnuupdatehelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuupdatehelp.Click
        stra = "Update Pricing.rtf"
        HelpForm.Show()
    End Sub

    ''' <summary>
    ''' The detail lines of the job, as open_EstimateDetail opens them.
    ''' </summary>
    Sub open_()
        open_EstimateDetail()
    End Sub

    ''' <summary>
    ''' Opens eirs on this job's EstimateInfo row. Callers change its fields, then Update and close
    ''' it (eirs.Close or close_ei).
    ''' </summary>
    Sub findrecordEI()
        open_key(eirs, eirsdbconn, "select * from [EstimateInfo] where [JobId#] = ?", jobidnumber)
    End Sub

    ''' <summary>
    ''' Sums grid columns 7, 8 and 9 from row 2 on into the total boxes and turns the update and
    ''' report menus on. In time mode column 8 holds labor units (kept in Total_Labor for the Total
    ''' Labor tip), so its sum is priced at labor_rate. With no lines the boxes are blank, which
    ''' Proposal checks. The sum is kept as the job's EstTotal (EstimateInfo field 7), which the
    ''' proposal and the job status summary read.
    ''' </summary>
    Sub recaculate_flexgridTotals()
        Dim totmat As Double
        Dim totlab As Double
        Dim tottax As Double
        Dim r As Integer
        For r = 2 To MSHFlexGrid2.Rows - 1
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 7)) Then totmat = totmat + CDbl(MSHFlexGrid2.get_TextMatrix(r, 7))
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 8)) Then totlab = totlab + CDbl(MSHFlexGrid2.get_TextMatrix(r, 8))
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 9)) Then tottax = tottax + CDbl(MSHFlexGrid2.get_TextMatrix(r, 9))
        Next
        If hrlyrate = False Then Total_Labor = CStr(totlab)
        If hrlyrate = False And IsNumeric(labor_rate) Then totlab = totlab * CDbl(labor_rate)
        If jobidnumber <> 0 Then
            findrecordEI()
            If Not eirs.BOF Then
                eirs.Fields(7).Value = totmat + totlab + tottax
                eirs.Update()
            End If
            eirs.Close()
            close_ei()
        End If
        If MSHFlexGrid2.Rows <= 2 Then
            TotalMaterials.Text = ""
            TotalLabor.Text = ""
            TotalTax.Text = ""
            txtTotal.Text = ""
            Exit Sub
        End If
        TotalMaterials.Text = FormatCurrency(totmat, 2)
        TotalLabor.Text = FormatCurrency(totlab, 2)
        TotalTax.Text = FormatCurrency(tottax, 2)
        txtTotal.Text = FormatCurrency(totmat + totlab + tottax, 2)
        mnuupdate.Enabled = True
        ReportsProposalsEtc.Enabled = True
    End Sub

    ''' <summary>
    ''' Recalculates line totals as EstSecForm does, with the job's labor mode and rate. Field 9 is
    ''' quantity times price, field 10 quantity times the labor field, field 11 tax; a rate given
    ''' with Specify A Tax Rate (specify_tax) replaces the line's tax %. Called per line while
    ''' edrs is open; with edrs closed (the tax menus) every line of the job is recalculated.
    ''' </summary>
    Public Sub recalculate_EstDetailTotals()
        If edrs.State = ADODB.ObjectStateEnum.adStateClosed Then
            open_EstimateDetail()
            Do Until edrs.EOF
                recalculate_EstDetailTotals()
                edrs.MoveNext()
            Loop
            close_EstimateDetail()
            Exit Sub
        End If
        If Not IsDBNull(edrs.Fields(3).Value) Then
            edrs.Fields(9).Value = edrs.Fields(3).Value * edrs.Fields(6).Value
            edrs.Fields(10).Value = edrs.Fields(3).Value * edrs.Fields(7).Value
            Dim labortotal As String
            Dim taxpercent As Object = edrs.Fields(8).Value
            If specify_tax = True And IsNumeric(tax_rate) Then taxpercent = CDbl(tax_rate)
            If hrlyrate = False Then
                labortotal = edrs.Fields(3).Value * (edrs.Fields(7).Value * labor_rate)
            Else
                labortotal = edrs.Fields(3).Value * (edrs.Fields(7).Value)
            End If
            If TaxCode = "TML" Then
                edrs.Fields(11).Value = edrs.Fields(3).Value * edrs.Fields(6).Value * taxpercent / 100 + (labortotal) * taxpercent / 100
            Else
                edrs.Fields(11).Value = edrs.Fields(3).Value * edrs.Fields(6).Value * taxpercent / 100
            End If
            ' The line with key k is on grid row k + 1.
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
        If ms_open = True Or TV2MaterialsSelection.Visible = True Then TV2MaterialsSelection.Close()
        ms_open = False
    End Sub

    Private Sub MaterialsSelectionButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaterialsSelectionButton.Click
        ReturnForm = Me
        ' Only the first click (ms_open False) closes and reshows the picker. Later clicks only
        ' make it visible and bring it to the front.
        If ms_open = False Then
            If TV2MaterialsSelection.Visible = True Then
                matselect_close()
            End If
            If db_open Then
                TV2MaterialsSelection.Close()
                db_open = False
            End If
            ms_open = True
            TV2MaterialsSelection.Show()
        End If
        TV2MaterialsSelection.Visible = True
        TV2MaterialsSelection.BringToFront()
    End Sub

    ''' <summary>
    ''' Entering the grid turns the Edit menu on once there is an estimate, and marks the current
    ''' cell.
    ''' </summary>
    Private Sub MSHFlexGrid2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.Enter
        If jobidnumber = 0 Then Exit Sub
        EditMenu.Enabled = True
        MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
    End Sub

    ''' <summary>
    ''' Hides the cell editor. With save True its text first goes into the cell it covers and into
    ''' that line's EstimateDetail record, and the line and the totals are recalculated.
    ''' </summary>
    Sub hidecelleditor(ByVal save As Boolean)
        CellEditor.Visible = False
        If save = True Then
            open_EstimateDetail()
            Do Until edrs.EOF
                If edrs.Fields(0).Value = cellRow - 1 Then
                    save_cell(MSHFlexGrid2.Col, CellEditor.Text)
                    edrs.Update()
                    recalculate_EstDetailTotals()
                    Exit Do
                End If
                edrs.MoveNext()
            Loop
            close_EstimateDetail()
            recaculate_flexgridTotals()
        End If
    End Sub

    ''' <summary>
    ''' Puts text into grid column c (1 to 6) of row cellRow and into field c + 2 of the line edrs is
    ''' on: quantity, description, unit, price, labor, tax %. Description and unit are text; the
    ''' others are numbers, a blank quantity Null and another blank 0.
    ''' </summary>
    Private Sub save_cell(ByVal c As Integer, ByVal text As String)
        stra = Trim(text)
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
        MSHFlexGrid2.set_TextMatrix(cellRow, c, text)
    End Sub

    ''' <summary>
    ''' Pastes the line that Copy or Cut put on the clipboard (columns 1 to 9, tab-separated) over
    ''' the current line, in the grid and in its EstimateDetail record, then recalculates it.
    ''' Assembly and section lines are refused like in Copy and Cut.
    ''' </summary>
    Public Sub EditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditPaste.Click
        Dim pastetext() As String
        Dim c As Integer
        If jobidnumber = 0 Then Exit Sub
        If Not My.Computer.Clipboard.ContainsText Then Exit Sub
        cellRow = MSHFlexGrid2.Row
        If cellRow < 2 Then
            Beep()
            Exit Sub
        End If
        stra = MSHFlexGrid2.get_TextMatrix(cellRow, 2)
        If InStr(stra, "ASM:") Or InStr(stra, "SEC:") Then
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)
            Exit Sub
        End If
        pastetext = Split(Replace(Replace(My.Computer.Clipboard.GetText, vbCr, ""), vbLf, ""), vbTab)
        If UBound(pastetext) < 8 Then Exit Sub
        open_EstimateDetail()
        Do Until edrs.EOF
            If edrs.Fields(0).Value = cellRow - 1 Then
                For c = 1 To 6
                    save_cell(c, pastetext(c - 1))
                Next
                edrs.Update()
                recalculate_EstDetailTotals()
                Exit Do
            End If
            edrs.MoveNext()
        Loop
        close_EstimateDetail()
        recaculate_flexgridTotals()
        MSHFlexGrid2.Row = cellRow
        MSHFlexGrid2.Focus()
    End Sub

    ''' <summary>
    ''' Adds a customer by name to CustomerInfo and selects it in CustomerName, which goes on to
    ''' create the estimate (CustomerName_SelectedIndexChanged). A name already in the list is
    ''' only selected.
    ''' </summary>
    Public Sub NewCustomerButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NewCustomerButton.Click
        Dim newname As String
        Dim idx As Integer
        newname = Trim(InputBox("Enter The New Customer's Name", "New Customer"))
        If newname = "" Then Exit Sub
        If Len(newname) > 30 Then newname = Strings.Left(newname, 30)
        CustomerName.Visible = True
        CustomerName.Enabled = True
        idx = CustomerName.FindStringExact(newname)
        If idx < 0 Then
            If cidbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
                cidbconn.Open(dftprovstring & dftopenstring)
            End If
            If cirs.State = ADODB.ObjectStateEnum.adStateOpen Then cirs.Close()
            cirs.Open("select * from [CustomerInfo]", cidbconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            cirs.AddNew()
            cirs.Fields(0).Value = newname
            cirs.Update()
            cirs.Close()
            cidbconn.Close()
            idx = CustomerName.Items.Add(newname)
        End If
        CustomerName.SelectedIndex = idx
    End Sub

    ''' <summary>
    ''' Adds the EstimateInfo row of a new estimate for the chosen customer (CNS) and makes its
    ''' JobId# the current jobidnumber. cancelled is set True when no row was made.
    ''' </summary>
    Sub CreateEst()
        On Error GoTo L0
        CNS = CustomerName.Text
        If Trim(CNS) = "" Then
            cancelled = True
            Exit Sub
        End If
        If eirsdbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            eirsdbconn.Open(dftprovstring & dftopenstring)
        End If
        If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then eirs.Close()
        eirs.Open("select * from [EstimateInfo]", eirsdbconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        eirs.AddNew()
        eirs.Fields(0).Value = CNS
        eirs.Fields(2).Value = Today
        eirs.Fields(5).Value = DefaultDSId
        eirs.Fields(7).Value = 0
        ' A new estimate starts in hourly labor mode (mnuNew_Click sets hrlyrate).
        eirs.Fields(11).Value = "hrly"
        eirs.Update()
        ' JobId# is an AutoNumber, readable once the new row is saved.
        jobidnumber = eirs.Fields(1).Value
        eirs.Close()
        eirsdbconn.Close()
        JobId.Text = CStr(jobidnumber)
        txtDate.Text = Today
        Exit Sub
L0:
        Err.Clear()
        If eirs.State = 1 Then eirs.Close()
        If eirsdbconn.State = 1 Then eirsdbconn.Close()
        jobidnumber = 0
        cancelled = True
    End Sub

End Class
