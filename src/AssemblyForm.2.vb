' Runs the window where a user names a new assembly and then builds its list of lines in a grid,
' each grid data row mirroring one AssemblyDetail record in edrs, with the assembly's header row
' in AssemblyInfo reached through eirs. Loading reads the default data source from the defaults
' table, asking for an .est file when none is stored. The rest of the window stays disabled until
' leaving the name box writes the AssemblyInfo row and fills IdNumber, the key every later handler
' uses. After that, cell edits, pastes, inserts, deletes and price updates open edrs on the lines
' for IdNumber, change the matching record and grid row, close edrs and add the grid's total
' columns into the total boxes. Shared variables such as stra, intx, asm_hrlyrate, asm_labor_rate
' and the recordsets carry values between handlers. A line with key k sits on grid row k + 1; row
' 0 is the fixed header and row 1 stays blank.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Friend Class AssemblyForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls of the window; WithEvents lets the Handles clauses below bind their events.
    ''' </summary>
    Public WithEvents AssemblyDescription As System.Windows.Forms.TextBox
    Public WithEvents txtDate As System.Windows.Forms.TextBox
    Public WithEvents AssemblyName As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its caption shows the data source path and, after Update Prices, whether cost prices (red
    ''' text) or resale prices are in the grid.
    ''' </summary>
    Public WithEvents FlexGridFrame As System.Windows.Forms.GroupBox
    Public WithEvents Notes As System.Windows.Forms.TextBox
    Public WithEvents MaterialsSelectionButton As System.Windows.Forms.Button
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuupdate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReport As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Used both at load, when no default is stored, and by Load New Datasource to pick an .est
    ''' file.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    Private Sub AssemblyForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' With the shared screen-resolution value at 800, the window is moved to the top-left
        ' corner; only X and Y are applied, so its size is kept.
        If scrnres = 800 Then
            SetBounds(0, 0, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
        End If

        ' Marks the materials picker as not opened from here, so the first Material Selection
        ' click shows it.
        ms_open = False


        ' Everything that needs an assembly id stays off until AssemblyName_Leave has created the
        ' AssemblyInfo row; the labor mode starts as hourly.
        AssemblyDescription.Enabled = False
        Notes.Enabled = False
        MaterialsSelectionButton.Enabled = False
        MSHFlexGrid2.Enabled = False
        txtDate.Enabled = False
        IdNumber.Enabled = False
        asm_hrlyrate = True
        Label6.Text = ("Hrly Rate")

        dftdbconn.Open(dftprovstring & dftopenstring)
        dftrs.Open("select * from [defaults]", dftdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' An empty defaults table means no data source has been chosen yet: the user picks an .est
        ' file and the table is read a second time.
        If dftrs.RecordCount <= 0 Then
            dftrs.Close()
            OpenFileDialog1.Title = "Select Default DataSource"
            OpenFileDialog1.InitialDirectory = app_path
            OpenFileDialog1.Filter = "DataSource Files|*.est"
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.ShowDialog()
            ' Cancelling leaves FileName empty, so nothing is saved and the second read below
            ' decides whether loading can go on.
            If Not OpenFileDialog1.FileName = "" Then
                strFullPathName = OpenFileDialog1.FileName
                get_filename(strFullPathName)
                connstring = "provider=microsoft.jet.oledb.4.0; data SOURCE=" & strFullPathName
                SaveDataSource(strFullPathName, strFileName)
            End If
            ' If the table is still empty after the dialog, a message is shown and the rest of the
            ' setup is skipped.
            dftrs.Open("select * from [defaults]", dftdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If dftrs.RecordCount <= 0 Then
                MsgBox("No default DataSource. Fatal Error! Exiting program.", , "Sample Vendor Tools")
                Exit Sub
            End If
        End If
        ' The first defaults row gives the data source (field 0), its id DefaultDSId (field 1),
        ' which new assemblies record in AssemblyInfo field 5, and the path shown in the frame
        ' caption (field 2).
        dftrs.MoveFirst()
        datasrc = dftrs.Fields(0).value
        DefaultDSId = dftrs.Fields(1).value
        datapath = dftrs.Fields(2).value
        dftrs.Close()
        dftdbconn.Close()
        txtDate.Text = Today
        AssemblyName.Text = ""
        ' New assemblies start on resale pricing, with the frame in black text.
        pricing = "resale"
        FlexGridFrame.ForeColor = System.Drawing.Color.Black
        FlexGridFrame.Text = "DataSource = -> " & datapath


        ' The menus that act on lines or reports wait for the assembly row as well.
        AssemblyDescription.Enabled = False
        MaterialsSelectionButton.Enabled = False
        IdNumber.ReadOnly = True
        mnuReport.Enabled = False
        mnuupdate.Enabled = False
        EditMenu.Enabled = False
        EditPaste.Enabled = False
        ToolStripMenuItem5.Enabled = False

        ' Ten columns with a fixed header row 0 and one blank row 1; in the format string "|"
        ' separates the headers, "<" left-aligns and ">" right-aligns a column, and the leading
        ' "|" leaves column 0 untitled.
        MSHFlexGrid2.Cols = 10
        MSHFlexGrid2.Rows = 2
        MSHFlexGrid2.FixedRows = 1
        stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|>Total Mat |Total Labor|Total Tax"
        MSHFlexGrid2.FormatString = stra
        set_cols()
        intx = 1
        ' The window is shown before the focus is set, because a control that is not yet visible
        ' cannot take the focus.
        Me.Show()
        AssemblyName.Focus()

    End Sub
    ''' <summary>
    ''' Publishes the assembly id and this form as ReturnForm for the picker, then shows
    ''' TV2Assemblys; when ms_open is False any visible picker and any picker left open with db_open
    ''' are closed first, otherwise the existing picker is just brought to the front.
    ''' </summary>
    Private Sub MaterialsSelectionButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaterialsSelectionButton.Click, MaterialsSelectionToolStripMenuItem.Click

        AssemblyId = IdNumber.Text

        ReturnForm = Me

        If ms_open = False Then
            If TV2Assemblys.Visible = True Then
                close_matselect()
            End If
            If db_open Then
                TV2Assemblys.Close()
                db_open = False
            End If
            ms_open = True
            ReturnForm = Me

            TV2Assemblys.Show()
        End If
        TV2Assemblys.Visible = True
        TV2Assemblys.BringToFront()


    End Sub
    ''' <summary>
    ''' Column 0 holds the line key and columns 7 to 9 the computed totals, so only columns 1 to 6
    ''' are editable; rows 0 and 1 hold no line and get a beep.
    ''' </summary>
    Private Sub MSHFlexGrid2_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.DblClick

        'Sets the cell to edit when double clicked

        If MSHFlexGrid2.Col = 0 Or MSHFlexGrid2.Col > 6 Then Exit Sub
        If MSHFlexGrid2.Row < 2 Then
            Beep()
            Exit Sub
        End If
        If MSHFlexGrid2.Col = 1 Then sourceCol = 1
        ShowCellEditor()

    End Sub
    ''' <summary>
    ''' Places clipboard text into the grid selection through the grid's Clip property; nothing is
    ''' written to AssemblyDetail here.
    ''' </summary>
    Private Sub mnuPaste_Click()
        Dim copytext As String = My.Computer.Clipboard.GetText
        MSHFlexGrid2.Clip = copytext

    End Sub
    ''' <summary>
    ''' Deletes the line on the selected row, whose key is that row number minus 1, renumbers the
    ''' remaining keys from 1 in the order open_AssemblyDetail returns them, and rebuilds the grid
    ''' from the records.
    ''' </summary>
    Private Sub mnuDelete_Click()

        Dim intyy As Short

        intyy = MSHFlexGrid2.RowSel
        If intyy < 2 Then Exit Sub
        intx = intyy
        open_AssemblyDetail()

        ' Example: rows 2, 3 and 4 hold keys 1, 2 and 3; with row 3 selected, intyy - 1 = 2, so
        ' the key-2 record is deleted.
        edrs.MoveFirst()
        Do While edrs.EOF = False
            If intyy - 1 = edrs.Fields(0).value Then
                edrs.Delete(AffectEnum.adAffectCurrent)
                edrs.Update()
            End If
            edrs.MoveNext()
        Loop

        ' Reopening makes the renumbering pass see only the records still present; in the example
        ' above, keys 1 and 3 become 1 and 2.
        close_AssemblyDetail()
        open_AssemblyDetail()

        d = 1
        edrs.MoveFirst()
        Do While edrs.EOF = False
            edrs.Fields(0).value = d
            d = d + 1
            edrs.MoveNext()
        Loop

        close_AssemblyDetail()

        ' The grid is cut back to the header plus the blank row and given the header text for the
        ' current labor mode before rows are added again.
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
        set_cols()
        open_AssemblyDetail()

        edrs.MoveFirst()
        inta = 2
        Do While edrs.EOF = False
            ' AddItem appends a row whose column 0 is the row count so far; the next line
            ' overwrites it with the record key. Null text fields show as a blank and Null numbers
            ' as 0.
            MSHFlexGrid2.AddItem(inta - 1)
            MSHFlexGrid2.set_TextMatrix(inta, 0, edrs.Fields(0).Value)

            If Not IsDBNull(edrs.Fields(3).value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 1, edrs.Fields(3).Value)
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 1, " ")
            End If
            If IsDBNull(edrs.Fields(4).value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 2, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 2, edrs.Fields(4).Value)
            End If
            If IsDBNull(edrs.Fields(5).value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 3, " ")
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 3, edrs.Fields(5).Value)
            End If
            If IsDBNull(edrs.Fields(6).value) Then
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
            If IsDBNull(edrs.Fields(9).value) Then
                MSHFlexGrid2.set_TextMatrix(inta, 7, 0)
            Else
                MSHFlexGrid2.set_TextMatrix(inta, 7, edrs.Fields(9).Value)
            End If
            If IsDBNull(edrs.Fields(10).value) Then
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

    End Sub
    ''' <summary>
    ''' Inserts a blank line. With the last row selected, a row and record with key highrow are
    ''' appended, which fits the key k on row k + 1 rule once AddItem has added row highrow + 1.
    ''' Otherwise the keys from the selected row on are moved up by one and a blank record takes the
    ''' selected row's old key.
    ''' </summary>
    Private Sub mnuInsert_Click()

        Dim inty As Short
        Dim highrow As Short
        Dim startrow As Short

        inty = MSHFlexGrid2.RowSel
        highrow = MSHFlexGrid2.Rows - 1
        startrow = MSHFlexGrid2.Row
        If inty = highrow Then
            startrow = highrow
            MSHFlexGrid2.AddItem((startrow))
            open_AssemblyDetail()
            edrs.AddNew()
            ' New lines get zero price, labor, tax and totals so the total sums and line
            ' calculations find numbers, and carry jobidnumber in field 17.
            edrs.Fields(0).value = highrow

            edrs.Fields(6).value = 0
            edrs.Fields(7).value = 0
            edrs.Fields(8).value = 0
            edrs.Fields(9).value = 0
            edrs.Fields(10).value = 0
            edrs.Fields(11).value = 0
            edrs.Fields(17).value = jobidnumber

            edrs.Update()
            close_AssemblyDetail()
            Exit Sub
        End If

        ' Rows 0 and 1 hold no line, so nothing is inserted for them.
        If inty < 1 Then Exit Sub

        findrecord()
        edrs.MoveFirst()
        ' Example: keys 1 to 4 on rows 2 to 5, row 3 selected (inty = 3): the key-3 record is
        ' found, MovePrevious steps back to key 2, and keys 2, 3 and 4 become 3, 4 and 5; the new
        ' record below gets key 2, so after the reload row 3 is blank.
        Do While edrs.EOF = False

            If edrs.Fields(0).value = inty Then
                edrs.MovePrevious()
                Do While edrs.EOF = False
                    Dim myta As Short
                    myta = edrs.Fields(0).Value
                    edrs.Fields(0).value = myta + 1
                    myta = myta + 1
                    edrs.MoveNext()
                Loop

                ' After the inner loop reaches EOF, MovePrevious lands on the last record, so the
                ' outer MoveNext ends the scan.
                edrs.MovePrevious()
            End If
            edrs.MoveNext()
        Loop
        close_AssemblyDetail()

        open_AssemblyDetail()
        edrs.AddNew()
        edrs.Fields(0).value = inty - 1

        edrs.Fields(6).value = 0
        edrs.Fields(7).value = 0
        edrs.Fields(8).value = 0
        edrs.Fields(9).value = 0
        edrs.Fields(10).value = 0
        edrs.Fields(11).value = 0
        edrs.Fields(17).value = jobidnumber

        edrs.Update()
        close_AssemblyDetail()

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


        set_cols()
        open_AssemblyDetail()
        edrs.MoveFirst()
        inta = 2
        Do While edrs.EOF = False
            MSHFlexGrid2.AddItem((inta - 1))
            MSHFlexGrid2.set_TextMatrix(inta, 0, edrs.Fields(0).Value)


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
        ' The grid is rebuilt from the records, so the total boxes are worked out again from the
        ' new rows.
        recaculate_flexgridTotals()

    End Sub


    ''' <summary>
    ''' Blanks the selected cells in the grid only; the AssemblyDetail records keep their values.
    ''' </summary>
    Private Sub mnuClear_Click()

        Dim intcol As Short
        Dim introw As Short
        Dim rowstart As Short

        rowstart = MSHFlexGrid2.Row

        For introw = rowstart To MSHFlexGrid2.RowSel
            For intcol = MSHFlexGrid2.Col To MSHFlexGrid2.ColSel
                MSHFlexGrid2.set_TextMatrix(introw, intcol, "")
            Next intcol
        Next introw

    End Sub
    ''' <summary>
    ''' Clip returns the selected cells with tabs between columns and carriage returns between rows;
    ''' EditPaste expects this layout.
    ''' </summary>
    Private Sub mnuCopy_Click()
        Dim CopyText As String = MSHFlexGrid2.Clip
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(CopyText)

    End Sub
    ''' <summary>
    ''' Copies the selection the same way as Copy, then blanks those grid cells without touching the
    ''' records.
    ''' </summary>
    Private Sub mnucut_Click()
        Dim introw As Short
        Dim intcol As Short
        Dim CopyText As String = MSHFlexGrid2.Clip
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(CopyText)

        For introw = MSHFlexGrid2.Row To MSHFlexGrid2.RowSel
            For intcol = MSHFlexGrid2.Col To MSHFlexGrid2.ColSel
                MSHFlexGrid2.set_TextMatrix(introw, intcol, "")
            Next intcol
        Next introw
    End Sub
    ''' <summary>
    ''' Selects from row 1, column 1 to the last row and column, leaving out the key column 0.
    ''' </summary>
    Private Sub mnuSelect_Click() Handles EditSelect.Click, ToolStripMenuItem6.Click

        MSHFlexGrid2.Row = 1
        MSHFlexGrid2.Col = 1
        MSHFlexGrid2.RowSel = MSHFlexGrid2.Rows - 1
        MSHFlexGrid2.ColSel = MSHFlexGrid2.Cols - 1

    End Sub
    ''' <summary>
    ''' The picker is closed first so that no TV2Assemblys window is left behind this one.
    ''' </summary>
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click, Command2.Click, ExitToolStripMenuItem.Click
        close_matselect()
        Me.Close()
    End Sub
    Private Sub MSHFlexGrid2_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.LeaveCell

        ' The cell being left is painted in the highlight colour, and the Edit menu stays off
        ' until a MouseUp on the grid.
        Me.MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFC0)
        Me.EditMenu.Enabled = False

    End Sub
    Private Sub MSHFlexGrid2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.Leave

        EditMenu.Enabled = False


    End Sub

    Private Sub MSHFlexGrid2_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_MouseUpEvent) Handles MSHFlexGrid2.MouseUpEvent
        ' Clicking puts the cursor on a cell again, so the Edit menu that leaving a cell turned off
        ' applies once more.
        EditMenu.Enabled = True
    End Sub

    ''' <summary>
    ''' Reports > Assembly Report: the country's assembly report window, on the assembly in this
    ''' window (its AssemblyInfo row and AssemblyDetail lines).
    ''' </summary>
    Private Sub PrintAssembly_Click() Handles mnuAssemblyReport.Click
        ' The report window depends on CountryCode, with AU and USA sharing Form7; any other code
        ' shows nothing. Val gives 0 when IdNumber is empty.
        If CountryCode = "AU" Then
            Form7.ShowAssembly(Val(IdNumber.Text))
        ElseIf CountryCode = "ZA" Then
            Form7ZA.ShowAssembly(Val(IdNumber.Text))
        ElseIf CountryCode = "USA" Then
            Form7.ShowAssembly(Val(IdNumber.Text))
        ElseIf CountryCode = "UK" Then
            Form7UK.ShowAssembly(Val(IdNumber.Text))
        End If
    End Sub

    Private Sub Notes_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Notes.Enter
        ' Highlights the notes box while it has the focus; Notes_Leave restores the window colour.
        Notes.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
    End Sub
    ''' <summary>
    ''' The first Enter after non-blank text is turned into a line feed and sets crFlag; a second
    ''' Enter straight after it takes the Else branch, which saves the notes to AssemblyInfo field 7
    ''' and moves the focus to the Material Selection button. Any other key clears crFlag again.
    ''' </summary>
    Private Sub Notes_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Notes.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 And crFlag = False And Trim(Notes.Text) <> "" Then
            KeyAscii = 10
            crFlag = True
        Else
            intx = Len(Notes.Text)
            ' Holds the notes to 255 characters: at 255 or more the text is cut to 254 (255 for
            ' Enter) before the key is applied, so typing a letter into a 260-character box leaves
            ' 255.
            If intx >= 255 Then
                stra = Microsoft.VisualBasic.Left(Notes.Text, 254)
                If KeyAscii = 13 Then
                    stra = Microsoft.VisualBasic.Left(Notes.Text, 255)
                End If
                Beep()
                Beep()
                Notes.Text = stra
                stra = ""
                intx = Len(Notes.Text)
                ' The caret goes back to the end, because replacing Text moves it.
                Notes.SelectionStart = intx
            End If
            Select Case KeyAscii
                Case 13
                    If Notes.Text <> "" Then
                        findrecordEI()
                        eirs.Fields(7).value = Notes.Text
                        eirs.Update()
                        eirs.Close()
                        eirsdbconn.Close()
                    End If
                    MaterialsSelectionButton.Focus()
            End Select
            crFlag = False
        End If
        ' The key is written back so the substituted line feed is what reaches the box; a zero
        ' code marks the key as handled.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the colour and saves non-empty notes into AssemblyInfo field 7, then closes both
    ''' eirs and its connection.
    ''' </summary>
    Private Sub Notes_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Notes.Leave

        Notes.BackColor = System.Drawing.SystemColors.Window
        If Notes.Text <> "" Then
            findrecordEI()
            eirs.Fields(7).value = Notes.Text
            eirs.Update()
            eirs.Close()
            eirsdbconn.Close()
        End If

    End Sub


    ''' <summary>
    ''' Opens edrs on the EstimateDetail rows of jobidnumber, ordered by Tag, reusing eddbconn when
    ''' it is already open and closing any earlier edrs first.
    ''' </summary>
    Public Sub open_EstimateDetail()
        If eddbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            eddbconn.Open(dftprovstring & dftopenstring)
        End If
        If edrs.State = ADODB.ObjectStateEnum.adStateOpen Then edrs.Close()

        edrs.Open("select * from [EstimateDetail] where [job id] = " & jobidnumber & " Order By Tag", eddbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

    End Sub
    ''' <summary>
    ''' Opens edrs, through eddbconn, on this assembly's lines: the AssemblyDetail rows whose [job id]
    ''' is the id in IdNumber, ordered by Tag. The id goes in as a parameter.
    ''' </summary>
    Sub open_AssemblyDetail()
        open_key(edrs, eddbconn, "select * from [AssemblyDetail] where [job id] = ? Order By Tag", Val(IdNumber.Text))
    End Sub
    ''' <summary>
    ''' The detail records of this form are the assembly's lines, so open_ and findrecord both leave
    ''' edrs open on them.
    ''' </summary>
    Sub open_()
        open_AssemblyDetail()
    End Sub
    Sub findrecord()
        open_AssemblyDetail()
    End Sub
    ''' <summary>
    ''' Opens eirs, through eirsdbconn, on the AssemblyInfo row of this assembly (column 0 holds the id
    ''' shown in IdNumber). The callers write its Notes (field 7), Update it and close both.
    ''' </summary>
    Sub findrecordEI()
        If eirsdbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            eirsdbconn.Open(dftprovstring & dftopenstring)
        End If
        If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then eirs.Close()
        eirs.Open("select * from [AssemblyInfo]", eirsdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' Scans every AssemblyInfo row, comparing column 0 with Val(IdNumber.Text); with no match
        ' eirs is left at EOF, which AssemblyDescription_Leave and save_labor_mode test before
        ' writing.
        Do Until eirs.EOF
            If eirs.Fields(0).Value = Val(IdNumber.Text) Then Exit Do
            eirs.MoveNext()
        Loop
    End Sub
    ''' <summary>
    ''' Adds up grid columns 7, 8 and 9 (data rows 2 on) into TotalMaterials, TotalLabor and
    ''' TotalTax, and all three into txtTotal. In time mode column 8 holds labor units: their sum is
    ''' kept in Total_Labor and priced at asm_labor_rate.
    ''' </summary>
    Sub recaculate_flexgridTotals()
        ' Example: column 7 holding 10 and 20 gives a materials total of 30. Non-numeric and blank
        ' cells are skipped, and row 1 is left out because the loop starts at 2.
        Dim totmat, totlab, tottax As Double
        Dim r As Integer
        For r = 2 To MSHFlexGrid2.Rows - 1
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 7)) Then totmat = totmat + CDbl(MSHFlexGrid2.get_TextMatrix(r, 7))
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 8)) Then totlab = totlab + CDbl(MSHFlexGrid2.get_TextMatrix(r, 8))
            If IsNumeric(MSHFlexGrid2.get_TextMatrix(r, 9)) Then tottax = tottax + CDbl(MSHFlexGrid2.get_TextMatrix(r, 9))
        Next r
        ' Time mode: labor units 3 and 2 give Total_Labor "5", and with asm_labor_rate "40" the
        ' labor total is 200.
        If asm_hrlyrate = False Then
            Total_Labor = CStr(totlab)
            totlab = totlab * Val(asm_labor_rate)
        End If
        TotalMaterials.Text = FormatCurrency(totmat, 2)
        TotalLabor.Text = FormatCurrency(totlab, 2)
        TotalTax.Text = FormatCurrency(tottax, 2)
        ' FormatCurrency rounds to two decimals and uses the current culture's currency format.
        txtTotal.Text = FormatCurrency(totmat + totlab + tottax, 2)
    End Sub
    ''' <summary>
    ''' Column widths are in twips, the unit the grid also uses for cell positions; it is called
    ''' after each FormatString assignment in this form so the widths apply to the new headers.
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
    ''' Closes this form's materials picker (TV2Assemblys), shown or hidden, so the next Material
    ''' Selection opens it fresh on the current data source.
    ''' </summary>
    Sub close_matselect()
        ' Clearing both flags makes the next Material Selection click take the path that shows a
        ' new picker.
        TV2Assemblys.Close()
        ms_open = False
        db_open = False
    End Sub

    ''' <summary>
    ''' Lays CellEditor (which shares FlexGridFrame with the grid) over the current cell, holding the
    ''' cell's text, and gives it the focus. The grid gives the cell position in twips.
    ''' </summary>
    Sub ShowCellEditor()
        ' cellRow keeps the edited row so the Enter handler can find the record even if the grid's
        ' current row changes in between.
        cellRow = MSHFlexGrid2.Row
        ' The grid's own Left and Top are in pixels, while its cell offsets are in twips and are
        ' converted; at 96 dots per inch, a CellLeft of 1440 twips is 96 pixels.
        CellEditor.SetBounds(MSHFlexGrid2.Left + Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(MSHFlexGrid2.CellLeft), MSHFlexGrid2.Top + Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(MSHFlexGrid2.CellTop), Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(MSHFlexGrid2.CellWidth), Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(MSHFlexGrid2.CellHeight))
        CellEditor.Text = MSHFlexGrid2.get_TextMatrix(MSHFlexGrid2.Row, MSHFlexGrid2.Col)
        CellEditor.Visible = True
        CellEditor.BringToFront()
        CellEditor.Focus()
        CellEditor.SelectAll()
    End Sub
    ''' <summary>
    ''' Enter in the name box does what leaving it does.
    ''' </summary>
    Private Sub AssemblyName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles AssemblyName.KeyPress
        ' Handled keeps the Enter out of the text box before the leave logic runs.
        If Asc(eventArgs.KeyChar) = 13 Then
            eventArgs.Handled = True
            AssemblyName_Leave(AssemblyName, New System.EventArgs())
        End If
    End Sub
    ''' <summary>
    ''' Leaving the name box makes the new assembly, once: its AssemblyInfo row (name, date, data
    ''' source, the job id passed in idvariable, labor mode) is written, IdNumber shows its id, the
    ''' name stays fixed and the rest of the window is turned on. A blank name does nothing and a
    ''' name AssemblyInfo already holds is refused.
    ''' </summary>
    Private Sub AssemblyName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AssemblyName.Leave
        ' A filled IdNumber means the assembly row already exists, so this runs once per window; a
        ' blank or space-only name is ignored.
        If IdNumber.Text <> "" Or Trim(AssemblyName.Text) = "" Then Exit Sub
        ' The name is placed in stra before findID; a non-zero Module1.IdNumber afterwards means
        ' AssemblyInfo already holds it.
        stra = AssemblyName.Text
        findID()
        If Module1.IdNumber <> 0 Then
            MsgBox("Assembly " & stra & " Already Exists" & vbCr & vbCr & "Please Enter Another Name", MsgBoxStyle.OkOnly, "Contoso Business Tools")
            Exit Sub
        End If
        If eirsdbconn.State = ADODB.ObjectStateEnum.adStateClosed Then eirsdbconn.Open(dftprovstring & dftopenstring)
        If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then eirs.Close()
        eirs.Open("select * from [AssemblyInfo]", eirsdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' The new row gets its name (field 1), today's date (field 3), the data source id (field
        ' 5) and the numeric value of idvariable (field 8).
        eirs.AddNew()
        eirs.Fields(1).Value = AssemblyName.Text
        eirs.Fields(3).Value = Today
        eirs.Fields(5).Value = DefaultDSId
        eirs.Fields(8).Value = Val(idvariable)
        eirs.Update()
        ' After Update, field 0 holds the id given to the new row; it becomes IdNumber, which
        ' every later read of AssemblyInfo and AssemblyDetail uses.
        IdNumber.Text = eirs.Fields(0).Value
        eirs.Close()
        eirsdbconn.Close()
        save_labor_mode()
        AssemblyName.ReadOnly = True
        AssemblyDescription.Enabled = True
        Notes.Enabled = True
        MaterialsSelectionButton.Enabled = True
        MSHFlexGrid2.Enabled = True
        mnuupdate.Enabled = True
        mnuReport.Enabled = True
        EditMenu.Enabled = True
    End Sub
    ''' <summary>
    ''' Leaving the description box stores it in the assembly's AssemblyInfo row (field 2), as
    ''' Notes_Leave stores the notes.
    ''' </summary>
    Private Sub AssemblyDescription_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AssemblyDescription.Leave
        ' Before the assembly is named, Val of the empty IdNumber is 0; if no row has id 0 the
        ' scan ends at EOF and nothing is written.
        findrecordEI()
        If Not eirs.EOF Then
            eirs.Fields(2).Value = AssemblyDescription.Text
            eirs.Update()
        End If
        eirs.Close()
        eirsdbconn.Close()
    End Sub
    ''' <summary>
    ''' Stores the labor mode in the assembly's AssemblyInfo row: field 9 "hrly", or "time" with the
    ''' rate asm_labor_rate in field 10. Before the assembly is named it has no row; naming it stores
    ''' the mode then.
    ''' </summary>
    Sub save_labor_mode()
        findrecordEI()
        If Not eirs.EOF Then
            ' Hourly mode sets field 10 to Null, so a rate from an earlier time-mode choice is not
            ' kept.
            If asm_hrlyrate Then
                eirs.Fields(9).Value = "hrly"
                eirs.Fields(10).Value = System.DBNull.Value
            Else
                eirs.Fields(9).Value = "time"
                eirs.Fields(10).Value = asm_labor_rate
            End If
            eirs.Update()
        End If
        eirs.Close()
        eirsdbconn.Close()
    End Sub
    ''' <summary>
    ''' Labor Rate > Labor Units Are Hrly Rates: column 5 holds hourly labor.
    ''' </summary>
    Public Sub mnul1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnul1.Click
        ' The rate items are hidden because hourly mode has no separate labor rate; the totals are
        ' worked out again because column 8 now holds money rather than units.
        mnul1.Checked = True
        mnul2.Checked = False
        mnusetrate.Visible = False
        mnuhello.Visible = False
        asm_hrlyrate = True
        Label6.Text = "Hrly Rate"
        stra = "|Quantity|<Description|Unit|>Price/unit|HourlyRate| Tax %|> Total Mat |Total Labor|Total Tax"
        MSHFlexGrid2.FormatString = stra
        set_cols()
        recaculate_flexgridTotals()
        save_labor_mode()
    End Sub
    ''' <summary>
    ''' Labor Rate > Labor Units Are Periods Of Time: column 5 holds labor units, priced at the
    ''' assembly rate asm_labor_rate, which Form2 (form_id 2) asks for while there is none.
    ''' </summary>
    Public Sub mnul2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnul2.Click
        ' The rate is asked for only while asm_labor_rate is empty; form_id is set to 2 before the
        ' modal dialog opens.
        If asm_labor_rate = "" Then
            form_id = 2
            Form2.ShowDialog()
        End If
        mnul2.Checked = True
        mnul1.Checked = False
        mnusetrate.Visible = True
        mnuhello.Visible = True
        ' With a rate of "40", the menu reads "    Labor Rate = 40" and the label "Periods Of Time
        ' @  40/hr".
        mnuhello.Text = "    Labor Rate = " & asm_labor_rate
        asm_hrlyrate = False
        Label6.Text = "Periods Of Time  @  " & asm_labor_rate & "/hr"
        stra = "|Quantity|<Description|Unit|>Price/unit|Labor/Units| Tax %|> Total Mat |Total Labor/unts|Total Tax"
        MSHFlexGrid2.FormatString = stra
        set_cols()
        recaculate_flexgridTotals()
        save_labor_mode()
    End Sub
    ''' <summary>
    ''' Asks for the rate again, then applies time mode with the new rate; the rate is no longer
    ''' empty, so mnul2_Click does not ask a second time.
    ''' </summary>
    Public Sub mnusetrate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnusetrate.Click
        form_id = 2
        Form2.ShowDialog()
        mnul2_Click(mnul2, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Pastes the row that Copy or Cut put on the clipboard (grid columns 1 to 9, tab-separated) over
    ''' the current grid row and its AssemblyDetail record, as AsemblyEditForm does: quantity,
    ''' description, unit, price, labor and tax go to fields 3 to 8 (blank text and a blank quantity
    ''' are stored as Null, other blank numbers as 0), then the totals are worked out again.
    ''' </summary>
    Public Sub EditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditPaste.Click, ToolStripMenuItem5.Click
        Dim cells() As String
        Dim pasterow, k As Short
        pasterow = MSHFlexGrid2.Row
        If pasterow < 2 Then Exit Sub
        If Not My.Computer.Clipboard.ContainsText Then Exit Sub
        ' Carriage returns and line feeds are removed so that a single copied row splits cleanly
        ' on tabs; at least six cells are needed, one for each of grid columns 1 to 6.
        cells = Split(Replace(Replace(My.Computer.Clipboard.GetText, vbCr, ""), vbLf, ""), vbTab)
        If UBound(cells) < 5 Then Exit Sub
        open_AssemblyDetail()
        Do Until edrs.EOF
            If edrs.Fields(0).Value = pasterow - 1 Then
                ' Example: "2", "Pipe", "m", "5.5", "0.25", "10" set quantity 2, description Pipe,
                ' unit m, price 5.5, labor 0.25 and tax 10 percent, and the line's material total
                ' becomes 2 × 5.5 = 11.
                For k = 0 To 5
                    If k = 1 Or k = 2 Then
                        If Trim(cells(k)) = "" Then
                            edrs.Fields(k + 3).Value = System.DBNull.Value
                        Else
                            edrs.Fields(k + 3).Value = cells(k)
                        End If
                    ElseIf IsNumeric(cells(k)) Then
                        edrs.Fields(k + 3).Value = CDbl(cells(k))
                    ElseIf k = 0 Then
                        edrs.Fields(k + 3).Value = System.DBNull.Value
                    Else
                        edrs.Fields(k + 3).Value = 0
                    End If
                    ' The pasted text also goes into grid columns 1 to 6 of the same row, so grid
                    ' and record agree.
                    MSHFlexGrid2.set_TextMatrix(pasterow, k + 1, cells(k))
                Next k
                edrs.Update()
                recalculate_EstDetailTotals()
                Exit Do
            End If
            edrs.MoveNext()
        Loop
        close_AssemblyDetail()
        recaculate_flexgridTotals()
    End Sub
    ''' <summary>
    ''' Works out the totals of the current edrs line, as AsemblyEditForm does: field 9 is quantity
    ''' times price, field 10 quantity times labor, field 11 the tax (with TaxCode TML on the labor
    ''' too, in time mode priced at asm_labor_rate); the line with key k is on grid row k + 1. A line
    ''' with no quantity is left as is.
    ''' </summary>
    Public Sub recalculate_EstDetailTotals()
        ' Example in hourly mode with quantity 2, price 5.5, labor 0.25 and tax 10: field 9 = 11,
        ' field 10 = 0.5, and the tax is 1.1, or 1.15 with TaxCode TML (1.1 + 0.5 × 10 / 100).
        Dim labortotal As Double
        If Not IsDBNull(edrs.Fields(3).Value) Then
            edrs.Fields(9).Value = edrs.Fields(3).Value * edrs.Fields(6).Value
            edrs.Fields(10).Value = edrs.Fields(3).Value * edrs.Fields(7).Value
            ' In time mode field 10 still holds units (2 × 0.25 = 0.5); only the taxed labor is
            ' priced, so at rate 40 the labor is 20 and the TML tax is 1.1 + 2 = 3.1.
            If asm_hrlyrate = False Then
                labortotal = edrs.Fields(3).Value * (edrs.Fields(7).Value * Val(asm_labor_rate))
            Else
                labortotal = edrs.Fields(3).Value * (edrs.Fields(7).Value)
            End If
            If TaxCode = "TML" Then
                edrs.Fields(11).Value = edrs.Fields(3).Value * edrs.Fields(6).Value * edrs.Fields(8).Value / 100 + (labortotal) * edrs.Fields(8).Value / 100
            Else
                edrs.Fields(11).Value = edrs.Fields(3).Value * edrs.Fields(6).Value * edrs.Fields(8).Value / 100
            End If
            ' Writes the three totals into grid columns 7 to 9 of row key + 1; edrs must be
            ' positioned on the line being worked out.
            MSHFlexGrid2.set_TextMatrix(edrs.Fields(0).Value + 1, 7, edrs.Fields(9).Value)
            MSHFlexGrid2.set_TextMatrix(edrs.Fields(0).Value + 1, 8, edrs.Fields(10).Value)
            MSHFlexGrid2.set_TextMatrix(edrs.Fields(0).Value + 1, 9, edrs.Fields(11).Value)
            edrs.Update()
        End If
    End Sub
    ''' <summary>
    ''' Hides the cell editor. With save True its text is first put into the grid cell it covers.
    ''' </summary>
    Sub hidecelleditor(ByVal save As Boolean)
        ' Saving writes to the grid's current cell, which is the one the editor was placed over.
        If save Then
            MSHFlexGrid2.set_TextMatrix(MSHFlexGrid2.Row, MSHFlexGrid2.Col, CellEditor.Text)
        End If
        CellEditor.Visible = False
    End Sub
    ''' <summary>
    ''' Enter in the cell editor stores its text in the cell under it and in that line's AssemblyDetail
    ''' field (grid column k shows field k + 2: quantity, description, unit, price, labor, tax %), then
    ''' works out the line's and the grid's totals again; the number columns take only a number.
    ''' Escape drops the edit.
    ''' </summary>
    Private Sub CellEditor_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CellEditor.KeyPress
        Dim col As Short
        Select Case Asc(eventArgs.KeyChar)
            Case 27
                eventArgs.Handled = True
                hidecelleditor(False)
                MSHFlexGrid2.Focus()
            Case 13
                eventArgs.Handled = True
                col = MSHFlexGrid2.Col
                ' Columns 2 (description) and 3 (unit) take any text; a non-numeric entry in
                ' another column beeps and keeps the editor open.
                If col <> 2 And col <> 3 And Not IsNumeric(CellEditor.Text) Then
                    Beep()
                    Exit Sub
                End If
                hidecelleditor(True)
                open_AssemblyDetail()
                Do Until edrs.EOF
                    ' The record key is the edited row minus 1; grid column 1 maps to field 3
                    ' (quantity), column 4 to field 6 (price) and column 6 to field 8 (tax %).
                    If edrs.Fields(0).Value = cellRow - 1 Then
                        If col = 2 Or col = 3 Then
                            edrs.Fields(col + 2).Value = CellEditor.Text
                        Else
                            edrs.Fields(col + 2).Value = CDbl(CellEditor.Text)
                        End If
                        edrs.Update()
                        recalculate_EstDetailTotals()
                        Exit Do
                    End If
                    edrs.MoveNext()
                Loop
                close_AssemblyDetail()
                recaculate_flexgridTotals()
                MSHFlexGrid2.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' An edit left unfinished (the focus went elsewhere) is dropped.
    ''' </summary>
    Private Sub CellEditor_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CellEditor.Leave
        hidecelleditor(False)
    End Sub
    Public Sub mnuupdatecost_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuupdatecost.Click
        ' Cost pricing: the item's cost price goes in unchanged.
        update_prices(False)
    End Sub
    Public Sub mnuResale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuResale.Click
        ' Resale pricing: the cost price is raised by the item's markup.
        update_prices(True)
    End Sub
    ''' <summary>
    ''' Update Prices, as in AsemblyEditForm: every line whose description matches an item of the data
    ''' source takes the item's price (its cost, for resale marked up by its markup), labor and tax,
    ''' and its totals are worked out again. The assembly records the data source (AssemblyInfo field
    ''' 5) and the frame tells cost prices (red) from resale prices.
    ''' </summary>
    Sub update_prices(ByVal resale As Boolean)
        Dim k As Short
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' The price-list connection is closed first so open_rsest starts from a closed connection.
        If dbestconn.State = ADODB.ObjectStateEnum.adStateOpen Then dbestconn.Close()
        open_rsest()
        open_AssemblyDetail()
        Do Until edrs.EOF
            ' Lines without a description are skipped, and an empty price list (BOF) leaves every
            ' line as it is.
            If Not IsDBNull(edrs.Fields(4).Value) And Not rsest.BOF Then
                rsest.MoveFirst()
                ' The whole price list is scanned for each line, so when several items share a
                ' description, the last one found sets the values.
                Do Until rsest.EOF
                    If Not IsDBNull(rsest.Fields(3).Value) Then
                        If rsest.Fields(3).Value = edrs.Fields(4).Value Then
                            If Not resale Or Not IsDBNull(rsest.Fields(5).Value) Then edrs.Fields(6).Value = rsest.Fields(5).Value
                            ' Markup is a percentage: a cost of 10 with markup 25 gives 10 + 10 ×
                            ' 25 / 100 = 12.5. When the markup is Null, the resale price stays at
                            ' the cost set on the line above.
                            If resale And Not IsDBNull(rsest.Fields(5).Value) And Not IsDBNull(rsest.Fields(12).Value) Then edrs.Fields(6).Value = rsest.Fields(5).Value + (rsest.Fields(5).Value * (rsest.Fields(12).Value / 100))
                            edrs.Fields(7).Value = rsest.Fields(6).Value
                            edrs.Fields(8).Value = rsest.Fields(7).Value
                            edrs.Update()
                            recalculate_EstDetailTotals()
                            ' Grid columns 4 to 6 show fields 6 to 8, the new price, labor and
                            ' tax.
                            For k = 4 To 6
                                MSHFlexGrid2.set_TextMatrix(edrs.Fields(0).Value + 1, k, edrs.Fields(k + 2).Value)
                            Next k
                        End If
                    End If
                    rsest.MoveNext()
                Loop
            End If
            edrs.MoveNext()
        Loop
        close_rsest()
        close_AssemblyDetail()
        ' Records in AssemblyInfo field 5 which data source the prices came from.
        findrecordEI()
        eirs.Fields(5).Value = DefaultDSId
        eirs.Update()
        eirs.Close()
        eirsdbconn.Close()
        recaculate_flexgridTotals()
        ' pricing and the frame caption show which price kind is now in the grid.
        If resale Then
            pricing = "resale"
            FlexGridFrame.ForeColor = System.Drawing.Color.Black
            FlexGridFrame.Text = "DataSource = -> " & datapath & "               Resale Prices"
        Else
            pricing = "cost"
            FlexGridFrame.ForeColor = System.Drawing.Color.Red
            FlexGridFrame.Text = "DataSource = -> " & datapath & "               Cost Prices"
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
    End Sub
    ''' <summary>
    ''' File > Load New Datasource: another price list (.est) becomes the default, as in the section
    ''' window; the picker is closed so that it opens on the new one.
    ''' </summary>
    Public Sub mnuloadnewds_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuloadnewds.Click, LoadNewDataSourceToolStripMenuItem.Click
        ' The picker is closed first; cancelling the dialog keeps the current data source, and the
        ' caption is rebuilt from datapath whichever way the dialog ends.
        close_matselect()
        OpenFileDialog1.Title = "Select Default DataSource"
        OpenFileDialog1.InitialDirectory = app_path
        OpenFileDialog1.Filter = "DataSource Files|*.est"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            strFullPathName = OpenFileDialog1.FileName
            get_filename(strFullPathName)
            connstring = "provider=microsoft.jet.oledb.4.0; data SOURCE=" & strFullPathName
            SaveDataSource(strFullPathName, strFileName)
        End If
        FlexGridFrame.Text = "DataSource = -> " & datapath
    End Sub
    Public Sub mnuass_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuass.Click
        ' stra is set to the help file name just before HelpForm is shown.
        stra = "AssemblyHelp.rtf"
        HelpForm.Show()
    End Sub
End Class
