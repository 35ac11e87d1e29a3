' Handles the section estimate form's menu commands for choosing the section's price-list
' database, switching the section to time-based labor and setting its rate, and refreshing
' estimate lines from the price list. Line data flows from the SectionDetail table through edrs
' into MSHFlexGrid2. Grid columns 7 to 9 hold each line's material, labor and tax totals, which
' recaculate_flexgridTotals sums into the total boxes. Shared state such as sec_labor_rate,
' sec_hrlyrate, sec_datapath, pricing and the ADO connections and recordsets links the handlers.
' The labor rate and mode decide how recalculate_EstDetailTotals prices labor and tax. Handlers
' that reread the price list call mat_close first.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class EstSecForm
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Read only by recalculate_EstDetailTotals_2, which works on its current row, so the recordset
    ''' must be open and positioned on a SectionDetail row before that call.
    ''' </summary>
    Dim eadrs As ADODB.Recordset ' Estimate recordset
    ''' <summary>
    ''' mnul1 and mnul2 act as a pair of check items: mnul2_Click checks mnul2 and unchecks mnul1.
    ''' </summary>
    Public WithEvents mnul1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnul2 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Shown once time mode is on; its text displays the current section labor rate.
    ''' </summary>
    Public WithEvents mnuhello As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnusetrate As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Switches the section to time-based labor, where labor cost is labor units times the section
    ''' rate. An empty rate first opens Form2 with form_id 4 before anything is saved; closed with no
    ''' rate given, it leaves the section as it is.
    ''' </summary>
    Public Sub mnul2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnul2.Click
        If sec_labor_rate = "" Then
            form_id = 4
            Form2.ShowDialog()
            If sec_labor_rate = "" Then Exit Sub
        End If
        mnul2.Checked = True
        mnul1.Checked = False
        ' The connection is opened only when closed, but it is always closed again after the
        ' update below.
        If eirsdbconn.State = ADODB.ObjectStateEnum.adStateClosed Then eirsdbconn.Open(dftprovstring & dftopenstring)
        If cirs.State = ADODB.ObjectStateEnum.adStateOpen Then cirs.Close()
        ' A dynamic, pessimistically locked cursor lets the single SectionInfo row for this job
        ' and section be edited in place; fields 9 and 10 store the labor mode and the rate.
        cirs.Open("select * from SectionInfo Where jobid =" & jobidnumber & " And [id#] = " & SecDetailId, eirsdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
        cirs.Fields(9).Value = "time"
        cirs.Fields(10).Value = sec_labor_rate
        cirs.Update()
        cirs.Close()
        eirsdbconn.Close()
        ' With sec_hrlyrate False, recalculate_EstDetailTotals and recaculate_flexgridTotals
        ' multiply labor units by sec_labor_rate.
        sec_hrlyrate = False
        Label6.Text = "Periods Of Time  @  " & sec_labor_rate & "/hr"
        ' Column 8 is headed as labor units because in this mode it holds units, and the totals
        ' routine prices them afterwards.
        stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor/unts|Total Tax"
        MSHFlexGrid2.FormatString = stra
        set_cols()
        recaculate_flexgridTotals()
        mnusetrate.Visible = True
        mnuhello.Visible = True
        mnuhello.Text = "    Labor Rate = " & sec_labor_rate
    End Sub
    Public Sub mnuLoadDataSource_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLoadDataSource.Click, ToolStripMenuItem4.Click

        OpenFileDialog1.Title = "Select Default DataSource"
        OpenFileDialog1.InitialDirectory = app_path
        OpenFileDialog1.Filter = "DataSource Files|*.est"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            strFullPathName = OpenFileDialog1.FileName
            get_filename(strFullPathName)
            connstring = "provider=microsoft.jet.oledb.4.0; data SOURCE=" & strFullPathName
            ' The chosen file path goes into connstring and is passed to SaveDataSource; the frame
            ' caption below shows datapath whether or not a file was picked.
            Call SaveDataSource(strFullPathName, strFileName)
        End If
        If pricing = "cost" Then
            FlexgridFrame.ForeColor = Drawing.Color.Red 'Draws text frame in Red
        Else
            FlexgridFrame.ForeColor = Drawing.Color.Black
        End If
        FlexgridFrame.Text = "DataSource = -> " & datapath

    End Sub
    Private Sub mnuPrint_Click()

    End Sub

    Public Sub mnunewdatasource_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnunewdatasource.Click, ToolStripMenuItem1.Click
        mat_close()
        ' The global datapath and datasrc are saved here and restored at the end, so the dialog
        ' only changes the section's own source.
        Dim adp As String = datapath
        Dim dtsrc As String = datasrc
        ' If the section already has a source, the globals point at it while the dialog runs. If
        ' it has a source but no path, the current global path and source are recorded for it.
        If sec_datasrc <> "" Then
            datasrc = sec_datasrc
            If sec_datapath <> "" Then
                datapath = sec_datapath
            Else
                sec_datapath = datapath
                sec_datasrc = datasrc
            End If
        End If
        OpenFileDialog1.Title = "Select Default DataSource"
        OpenFileDialog1.InitialDirectory = app_path
        OpenFileDialog1.Filter = "DataSource Files|*.est"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            strFullPathName = OpenFileDialog1.FileName
            get_filename(strFullPathName)
            connstring = "provider=microsoft.jet.oledb.4.0; data SOURCE=" & strFullPathName
            Call SaveDataSource(strFullPathName, strFileName)
        End If
        ' Whatever datasrc and datapath hold after the dialog become the section's values before
        ' the globals are restored.
        sec_datasrc = datasrc
        sec_datapath = datapath
        If sec_datapath = "" Then
            sec_datapath = datapath
        End If
        If pricing = "cost" Then
            FlexgridFrame.ForeColor = Drawing.Color.Red
        Else
            FlexgridFrame.ForeColor = Drawing.Color.Black
        End If
        FlexgridFrame.Text = "DataSource = -> " & sec_datasrc
        datasrc = dtsrc
        datapath = adp
    End Sub

    Public Sub mnuServiceCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuServiceCalc.Click

    End Sub
    Public Sub mnusetrate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnusetrate.Click
        ' Form2 is opened with form_id 4 to enter the rate. mnul2_Click then saves the rate and
        ' switches to time mode, and it exits early if the rate is still empty.
        form_id = 4
        Form2.ShowDialog()
        mnuhello.Visible = True
        mnuhello.Text = "    Labor Rate = " & sec_labor_rate
        Label6.Text = "Periods Of Time  @  " & sec_labor_rate & "/hr"
        Call mnul2_Click(mnul2, New System.EventArgs())
        recaculate_flexgridTotals()
    End Sub

    ''' <summary>
    ''' Copies price, labor and tax values from the section's price list into each estimate line
    ''' whose tag matches. It recalculates those lines, rebuilds the grid and switches to cost
    ''' pricing; Update Prices > Resale does the same with the item's markup added to the price.
    ''' </summary>
    Public Sub mnuUpdateCost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdateCost.Click, mnuUpdateResale.Click
        'code added to insert datasource cost seting
        Me.Cursor = Cursors.WaitCursor
        mat_close()

        If eddbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            eddbconn.Open(dftprovstring & dftopenstring)
        End If

        If edrs.State = ADODB.ObjectStateEnum.adStateOpen Then
            edrs.Close()
        End If

        ' The static cursor gives a usable RecordCount and lets every line be edited; the lines
        ' come in Tag order.
        edrs.Open("select * from [SectionDetail]" & " where [job id] = " & SecDetailId & " Order By Tag", eddbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        X = edrs.RecordCount

        ' The price list falls back to the global datapath when the section has none of its own.
        If sec_datapath = "" Then sec_datapath = datapath

        If dbestconn.State = 1 Then
            dbestconn.Close()
        End If
        dbestconn.Open(dftprovstring & "Data Source=" & sec_datapath)
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close()
        rsest.Open("select * from items" & " Order By SectionNumber, Tag", dbestconn, ADODB.CursorTypeEnum.adOpenStatic,
        ADODB.LockTypeEnum.adLockPessimistic)
        X = rsest.RecordCount
        ' MoveFirst is skipped when the recordset is empty, because it would fail with both BOF
        ' and EOF set.
        If Not (edrs.BOF And edrs.EOF) Then edrs.MoveFirst()

        Do While Not edrs.EOF  ' for each record in Estimate table
            ' Lines without a tag are skipped and keep their current values.
            If Not IsDbNull(edrs.Fields(4).Value) Then
                ' The price list is rewound for each estimate line, so every line is compared
                ' against every item.
                rsest.MoveFirst()
                Do While Not rsest.EOF
                    If Not IsDbNull(rsest.Fields(3).Value) Then
                        ' Each matching item overwrites the line, so when a tag appears more than
                        ' once the last match in SectionNumber, Tag order wins.
                        If rsest.Fields(3).Value = edrs.Fields(4).Value Then
                            ' Item fields 5, 6 and 7 (price, labor, tax) go into line fields 6, 7
                            ' and 8.
                            edrs.Fields(6).Value = rsest.Fields(5).Value  ' update Esitmate table
                            ' Resale adds the markup percentage to the price, for example cost 10
                            ' with markup 25 gives 10 + 10 * 0.25 = 12.5. Lines where either value
                            ' is null keep the plain cost.
                            If eventSender Is mnuUpdateResale And Not IsDBNull(rsest.Fields(12).Value) And Not IsDBNull(rsest.Fields(5).Value) Then edrs.Fields(6).Value = rsest.Fields(5).Value + rsest.Fields(5).Value * (rsest.Fields(12).Value / 100)
                            edrs.Fields(7).Value = rsest.Fields(6).Value
                            edrs.Fields(8).Value = rsest.Fields(7).Value
                            edrs.Update()
                            ' Line totals are recomputed at once from the new values on the
                            ' current edrs row.
                            Call recalculate_EstDetailTotals()
                        End If
                    End If
                    rsest.MoveNext()
                Loop
            End If
            edrs.MoveNext()
        Loop

        ' All four ADO objects are closed before findrecordSI works on the section record.
        rsest.Close()
        dbestconn.Close()
        edrs.Close()
        eddbconn.Close()

        Call findrecordSI()
        ' The section info record is stamped with DefaultDSId.
        eirs.Fields(5).Value = DefaultDSId
        Call close_ei()
        ' Setting Rows back to 2 drops all old lines. Row 1 stays blank and the data rows start at
        ' row 2.
        MSHFlexGrid2.Cols = 10
        MSHFlexGrid2.Rows = 2
        MSHFlexGrid2.FixedRows = 1
        If sec_hrlyrate = True Then
            stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
            MSHFlexGrid2.FormatString = stra
        Else
            stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor|Total Tax"
            MSHFlexGrid2.FormatString = stra
        End If
        set_cols()
        ' edrs is reopened with the same query, so the grid shows the updated values in Tag order.
        Call open_SectionDetail()
        If Not (edrs.BOF And edrs.EOF) Then edrs.MoveFirst()
        'Now time to read Estimate table into MSHFlexGrid2
        inta = 2
        Do While Not edrs.EOF  'Set estimate grid values
            MSHFlexGrid2.AddItem(inta - 1)   'add row on grid for each record in Estimate table
            ' Column 0 keeps the record key, which recalculate_EstDetailTotals uses to find the
            ' row again.
            MSHFlexGrid2.set_TextMatrix(inta, 0, edrs.Fields(0).Value)  'load recordkey data
            ' Null text fields become a space and null numeric fields become 0, so every grid cell
            ' gets a value.
            If Not IsDbNull(edrs.Fields(3).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 1, edrs.Fields(3).Value) 'load quantity data
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 1, " ")
            End If
            If IsDbNull(edrs.Fields(4).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 2, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 2, edrs.Fields(4).Value) 'load tag data
            End If
            If IsDbNull(edrs.Fields(5).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 3, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 3, edrs.Fields(5).Value) 'load descripiton data
            End If
            If IsDbNull(edrs.Fields(6).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 4, 0)
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 4, edrs.Fields(6).Value)  ' load unit data
            End If
            If IsDbNull(edrs.Fields(7).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 5, 0)
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 5, edrs.Fields(7).Value)  'load rate data
            End If
            If IsDbNull(edrs.Fields(8).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 6, 0)
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 6, edrs.Fields(8).Value) ' load labor units data
            End If
            If IsDbNull(edrs.Fields(9).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 7, 0)
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 7, edrs.Fields(9).Value)  'load total cost data
            End If
            If IsDbNull(edrs.Fields(10).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 8, 0)
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 8, edrs.Fields(10).Value)  'load total cost data
            End If
            If IsDbNull(edrs.Fields(11).Value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 9, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 9, edrs.Fields(11).Value)  'load total cost data
            End If
            inta = inta + 1
            edrs.MoveNext() ' and Next
        Loop
        Call close_EstimateDetail()
        ' Totals are summed before the currency formatting below is applied.
        recaculate_flexgridTotals()
        intx = MSHFlexGrid2.Rows - 1
        ' Price per unit is shown with 4 decimals and the material total with 2. Negative values
        ' appear in parentheses with digit grouping.
        For a = 2 To intx
            If MSHFlexGrid2.get_TextMatrix(a, 4) <> "" Then
                MSHFlexGrid2.set_TextMatrix(a, 4, VB.FormatCurrency(MSHFlexGrid2.get_TextMatrix(a, 4), 4, TriState.True, TriState.True, TriState.True))
            End If
            If MSHFlexGrid2.get_TextMatrix(a, 7) <> "" Then
                MSHFlexGrid2.set_TextMatrix(a, 7, VB.FormatCurrency(MSHFlexGrid2.get_TextMatrix(a, 7), 2, TriState.True, TriState.True, TriState.True))
            End If
        Next
        pricing = "cost"
        FlexgridFrame.ForeColor = Drawing.Color.Red 'Draws text frame in Red
        FlexgridFrame.Text = "DataSource = -> " & sec_datapath & "                   Cost Pricing"
        ' Resale overrides the cost caption and colour set just above.
        If eventSender Is mnuUpdateResale Then
            pricing = "resale"
            FlexgridFrame.ForeColor = Drawing.Color.Black
            FlexgridFrame.Text = "DataSource = -> " & sec_datapath & "                   Resale Pricing"
        End If
        Me.Cursor = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Computes the current edrs row's material, labor and tax totals, writes them to the grid and
    ''' saves the row. Lines with a null quantity are left unchanged.
    ''' </summary>
    Public Sub recalculate_EstDetailTotals()
        If Not IsDbNull(edrs.Fields(3).Value) Then
            ' Field 9 is quantity times price and field 10 is quantity times labor units; for
            ' example, 2 at 10 with 1.5 units gives 20 and 3.
            edrs.Fields(9).Value = edrs.Fields(3).Value * edrs.Fields(6).Value
            edrs.Fields(10).Value = edrs.Fields(3).Value * edrs.Fields(7).Value
            Dim labortotal As String
            ' In time mode labor is priced at the section rate, for example 2 * (1.5 * 40) = 120.
            ' Otherwise field 7 is taken as the labor amount itself.
            If sec_hrlyrate = False Then
                labortotal = edrs.Fields(3).Value * (edrs.Fields(7).Value * sec_labor_rate)
            Else
                labortotal = edrs.Fields(3).Value * (edrs.Fields(7).Value)
            End If
            ' Under TML, tax applies to both materials and labor: with 5% this gives 20 * 0.05 +
            ' 120 * 0.05 = 7. Any other code taxes only materials, giving 1.
            If TaxCode = "TML" Then
                edrs.Fields(11).Value = edrs.Fields(3).Value * edrs.Fields(6).Value * edrs.Fields(8).Value / 100 + (labortotal) * edrs.Fields(8).Value / 100
            Else
                edrs.Fields(11).Value = edrs.Fields(3).Value * edrs.Fields(6).Value * edrs.Fields(8).Value / 100
            End If
            ' The grid row is key + 1, so key 1 lands on row 2, the first data row.
            MSHFlexGrid2.set_TextMatrix(edrs.Fields(0).Value + 1, 7, edrs.Fields(9).Value)
            MSHFlexGrid2.set_TextMatrix(edrs.Fields(0).Value + 1, 8, edrs.Fields(10).Value)
            MSHFlexGrid2.set_TextMatrix(edrs.Fields(0).Value + 1, 9, edrs.Fields(11).Value)
            edrs.Update()  'Then update Estimate table
        End If
    End Sub
    Public Sub recalculate_EstDetailTotals_2()
        ' Same calculation as recalculate_EstDetailTotals, applied to eadrs and the current
        ' sec_hrlyrate and TaxCode.
        If Not IsDbNull(eadrs.Fields(3).Value) Then
            eadrs.Fields(9).Value = eadrs.Fields(3).Value * eadrs.Fields(6).Value
            eadrs.Fields(10).Value = eadrs.Fields(3).Value * eadrs.Fields(7).Value
            Dim labortotal As String
            If sec_hrlyrate = False Then
                labortotal = eadrs.Fields(3).Value * (eadrs.Fields(7).Value * sec_labor_rate)
            Else
                labortotal = eadrs.Fields(3).Value * (eadrs.Fields(7).Value)
            End If
            If TaxCode = "TML" Then
                eadrs.Fields(11).Value = eadrs.Fields(3).Value * eadrs.Fields(6).Value * eadrs.Fields(8).Value / 100 + (labortotal) * eadrs.Fields(8).Value / 100
            Else
                eadrs.Fields(11).Value = eadrs.Fields(3).Value * eadrs.Fields(6).Value * eadrs.Fields(8).Value / 100
            End If
            MSHFlexGrid2.set_TextMatrix(eadrs.Fields(0).Value + 1, 7, eadrs.Fields(9).Value)
            MSHFlexGrid2.set_TextMatrix(eadrs.Fields(0).Value + 1, 8, eadrs.Fields(10).Value)
            MSHFlexGrid2.set_TextMatrix(eadrs.Fields(0).Value + 1, 9, eadrs.Fields(11).Value)
            eadrs.Update()  'Then update Estimate table
        End If
    End Sub

    ''' <summary>
    ''' Reopens edrs on this section's lines with a static, pessimistic cursor in Tag order, first
    ''' opening eddbconn if it is closed.
    ''' </summary>
    Sub open_SectionDetail()

        If eddbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            eddbconn.Open(dftprovstring & dftopenstring)
        End If

        If edrs.State = ADODB.ObjectStateEnum.adStateOpen Then
            edrs.Close()
        End If
        edrs.Open("select * from [SectionDetail]" & " where [job id] = " & SecDetailId & " Order By Tag", eddbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
    End Sub

    ''' <summary>
    ''' Closes this form's materials picker, so the next Materials Selection loads it afresh from
    ''' the section's price list.
    ''' </summary>
    Sub mat_close()
        ' Testing both the flag and visibility closes a picker that is shown even when the flag
        ' was not set; the flag is cleared in every case.
        If ms_open = True Or TV2Sections.Visible = True Then TV2Sections.Close()
        ms_open = False
    End Sub

    ''' <summary>
    ''' Sums grid columns 7, 8 and 9 from row 2 on into the total boxes. In time mode column 8
    ''' holds labor units, so its sum is priced at sec_labor_rate. With no lines the boxes stay
    ''' blank.
    ''' </summary>
    Sub recaculate_flexgridTotals()
        Dim totmat As Double
        Dim totlab As Double
        Dim tottax As Double
        Dim r As Integer
        ' With the header and the blank row 1, two rows means there are no estimate lines.
        If MSHFlexGrid2.Rows <= 2 Then
            TotalMaterials.Text = ""
            TotalLabor.Text = ""
            TotalTax.Text = ""
            txtTotal.Text = ""
            Exit Sub
        End If
        For r = 2 To MSHFlexGrid2.Rows - 1
            ' IsNumeric skips blank cells such as the single space written for null values.
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 7)) Then totmat = totmat + CDbl(MSHFlexGrid2.get_TextMatrix(r, 7))
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 8)) Then totlab = totlab + CDbl(MSHFlexGrid2.get_TextMatrix(r, 8))
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 9)) Then tottax = tottax + CDbl(MSHFlexGrid2.get_TextMatrix(r, 9))
        Next
        ' For example, a units sum of 3.5 at rate 40 becomes 140. A rate that is not numeric
        ' leaves the sum unpriced.
        If sec_hrlyrate = False And IsNumeric(sec_labor_rate) Then totlab = totlab * CDbl(sec_labor_rate)
        TotalMaterials.Text = FormatCurrency(totmat, 2)
        TotalLabor.Text = FormatCurrency(totlab, 2)
        TotalTax.Text = FormatCurrency(tottax, 2)
        txtTotal.Text = FormatCurrency(totmat + totlab + tottax, 2)
    End Sub
End Class
