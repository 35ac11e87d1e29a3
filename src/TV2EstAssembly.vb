' A form that shows estimate assembly items from the items table as a tree, with a read-only
' detail panel. Load applies the font saved in the defaults database, clears the detail boxes,
' opens rsest over the whole table (adding a first row when it is empty) and then calls
' load_categorys. Tree node names hold underscore-joined keys such as "12_Walls_3_Framing". The
' find routines split the selected node's name and step rsest forward to the row whose fields 8
' and 9 (and 13 and 14) joined the same way match it. Every routine reads and overwrites shared
' variables such as stra, x, intx, nd and rsest, so a call leaves them changed for the next.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class TV2EstAssembly
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public Sub VB6_AddADODataBinding()
		
	End Sub
	
	Public Sub VB6_RemoveADODataBinding()
		
	End Sub
	Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
	Public WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents SectionName As System.Windows.Forms.TextBox
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents txtCatalogno As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtDescription As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtLabrate As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtMatcost As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtMfr As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtTax As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtUnit As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtmarkup As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Frame2 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents TreeView1 As System.Windows.Forms.TreeView
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
#End Region

    ''' <summary>
    ''' Blanks element 1 of each detail control array and hides TextBox2 and Label22, so nothing
    ''' from an earlier selection stays on screen.
    ''' </summary>
    Private Sub cleartext()
        SectionName.Text = ""
        Text1.Text = ""
        Text2.Text = ""
        TextBox1.Text = ""
        txtDescription(1).Text = ""
        txtUnit(1).Text = ""
        txtMatcost(1).Text = ""
        txtLabrate(1).Text = ""
        txtTax(1).Text = ""
        txtmarkup(1).Text = ""
        txtMfr(1).Text = ""
        txtCatalogno(1).Text = ""
        Me.TextBox2.Text = ""
        TextBox2.Visible = False
        Label22.Visible = False
    End Sub
    Private Sub open_rsestSql()
        ' Without a node passed in through nd, nodex is used, and its name supplies the section
        ' number.
        If nd Is Nothing Then
            nd = nodex
        End If
        ' The connection stays open across calls and is opened only when closed, so repeated
        ' lookups reuse it.
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            dbestconn.Open(dftprovstring + "Data Source=" & datapath)
        End If
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
            rsest.Close()
        End If
        a = 1
        str2 = nd.Name
        x = 1
        strx = ""

        ' x is never changed, so the loop ends only at Exit Do, on the first underscore. For
        ' "12_Walls_3_Framing", a grows 1, 2, 3 and strx collects "1", "2", then stops at "_",
        ' giving "12".
        Do Until x <> 1
            stra = Strings.Left(str2, a)
            strb = Strings.Right(stra, 1)
            If strb <> "_" Then
                strx = strx & strb
            Else
                Exit Do
            End If
            a = a + 1
        Loop
        ' The part before the first underscore must be numeric for CShort to convert it. It is
        ' then placed into the SQL filter as a number.
        intx = CShort(strx)

        If rsest.State = 1 Then rsest.Close()
        ' A static cursor makes RecordCount available, and the rows can be updated.
        rsest.Open("select * from items where SectionNumber = " & intx & " Order By SectionNumber,GroupNumber,  SubSectionNumber,GroupTag, Tag,subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
    End Sub
    ''' <summary>
    ''' Closes any open rsest before reopening it, since an open recordset cannot be opened again.
    ''' Rows come in section, group, subsection and tag order, so a forward scan meets them in tree
    ''' order.
    ''' </summary>
    Private Sub open_rsest_2()
        If dbestconn.State = 0 Then dbestconn.Open(dftprovstring + "Data Source=" & est_asm_datapath)
        If rsest.State = 1 Then rsest.Close()
        rsest.Open("select * from items Order By SectionNumber,GroupNumber,  SubSectionNumber,GroupTag, Tag,  subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
    End Sub
    Private Sub open_rsest()
        If dbestconn.State = 0 Then dbestconn.Open(dftprovstring + "Data Source=" & est_asm_datapath)
        If rsest.State = 1 Then rsest.Close()
        rsest.Open("select * from items Order By SectionNumber,GroupNumber,  SubSectionNumber,GroupTag, Tag,  subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
    End Sub
    ''' <summary>
    ''' The recordset is closed before the connection it runs on.
    ''' </summary>
    Private Sub close_rsest()
        If rsest.State = 1 Then rsest.Close()
        If dbestconn.State = 1 Then dbestconn.Close()
    End Sub
	Private Sub CloseButton_Click()
		Me.Close()
	End Sub

    ''' <summary>
    ''' Shows the first frame again and empties the tree, then reruns the Load handler, which
    ''' reapplies the saved font and rebuilds the categories.
    ''' </summary>
    Private Sub CancelCommand_Click()
        Me.Frame2(0).Visible = True
        Me.TreeView1.Nodes.Clear()
        TV2EstAssembly_Load(Me, New System.EventArgs())

    End Sub
	
	Private Sub CmdExit_Click()
		Me.Close()
	End Sub
    ''' <summary>
    ''' Only hides the form, so the tree and the open recordset stay as they are when it is shown
    ''' again.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Visible = False
        ' Makes the grid's selected row the current row and scrolls it to the top before colouring
        ' that cell.
        currow = CShort(EstAssemblyDetail.MSHFlexGrid2.RowSel)
        EstAssemblyDetail.MSHFlexGrid2.Row = currow
        EstAssemblyDetail.MSHFlexGrid2.TopRow = currow
        EstAssemblyDetail.MSHFlexGrid2.Focus()
        EstAssemblyDetail.MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
        EstAssemblyDetail.BringToFront()
    End Sub
    ''' <summary>
    ''' Releases rsest and dbestconn whenever the form closes, including through the exit menu.
    ''' </summary>
    Private Sub TV2EstAssembly_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        close_rsest()
    End Sub

    Private Sub TV2EstAssembly_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        Me.TreeView1.HotTracking = True
        ' No category of this tree is open yet; prevnode1 may still hold one of a closed picker's tree.
        prevnode1 = Nothing
        stra = app_path

        ' Errors are ignored from here, so the only failure checked is the one test that follows
        ' the open.
        On Error Resume Next

        openstring = "data Source=" + app_path + "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring + openstring)

        ' This error on opening the defaults database shows the message and then ends the whole
        ' program with End.
        If Err.Number = &H80004005 Then

            MsgBox("Unable To Find Installed Files!" & vbCrLf & vbCrLf & "Please Reinstall ZalveNex" & vbCrLf & vbCrLf & "Be Sure To Install To The Default Directory")
            Err.Clear()
            End

        End If

        ' Column 0 of the fonts table holds the tree's font name and column 1 its size, read from
        ' the first row.
        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        stra = dftrs(0).Value
        x = dftrs(1).Value

        Me.TreeView1.Font = VB6.FontChangeName(Me.TreeView1.Font, stra)
        Me.TreeView1.Font = VB6.FontChangeSize(Me.TreeView1.Font, x)

        dftrs.Close()
        dftdbconn.Close()

        ' The detail boxes are for display only, so the user cannot type into the values shown for
        ' an item.
        Text1.ReadOnly = True
        SectionName.ReadOnly = True
        TextBox1.ReadOnly = True
        Text2.ReadOnly = True

        txtDescription(1).ReadOnly = True
        txtUnit(1).ReadOnly = True
        txtMatcost(1).ReadOnly = True
        txtLabrate(1).ReadOnly = True
        txtTax(1).ReadOnly = True
        txtmarkup(1).ReadOnly = True
        txtMfr(1).ReadOnly = True
        txtCatalogno(1).ReadOnly = True

        Call cleartext()

        Frame2(0).Text = datasrc
        Frame2(1).Text = "details"
        Call datasource_update()

        Call open_rsest_2()
        ' BOF right after opening means the table has no rows, so one row is added with values in
        ' fields 0, 3, 8 and 9. Fields 8 and 9 become "1" and "Section/Catagory1", which gives the
        ' tree at least one category.
        If rsest.BOF Then
            rsest.AddNew()
            rsest.Fields(0).Value = "1"
            rsest.Fields(3).Value = "Item1"
            rsest.Fields(8).Value = "1"
            rsest.Fields(9).Value = "Section/Catagory" & 1
            rsest.Update()
        End If
        ' RecordCount is filled here because rsest was opened with a static cursor.
        intx = rsest.RecordCount
        ' From here errors jump to L1 instead, so a failure inside load_categorys does not leave
        ' the wait cursor in place unnoticed.
        On Error GoTo L1
        Call load_categorys()

        Me.TreeView1.Focus()

        Me.Cursor = Cursors.Default

L0:
        Exit Sub
L1:
        ' Every error, whether 35601 or any other, resumes at the statement after the one that
        ' failed.
        Select Case Err.Number
            Case Is = 35601
                Resume Next
        End Select
        Resume Next
        Resume L0

    End Sub

    ''' <summary>
    ''' Closing first raises FormClosed, which closes the recordset and connection, before the other
    ''' form is shown.
    ''' </summary>
    Private Sub mnuExit_Click()
        Me.Close()
        ZalveNex.Show()
    End Sub

    Private Sub mnuEstReturn_Click()
        Call Command1_Click(Command1, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Does the same as the return button: hides this form and goes back to the detail grid.
    ''' </summary>
    Public Sub mnuEstAsm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEstAsm.Click
        Call Command1_Click(Command1, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Saves "MS Sans Serif" at size 8 as the tree font. It then applies the font at once, so the
    ''' tree changes without reloading.
    ''' </summary>
    Public Sub mnuLargeFnts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLargeFnts.Click
        stra = app_path

        On Error Resume Next

        openstring = "data Source=" + app_path + "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring + openstring)

        If Err.Number = &H80004005 Then

            MsgBox("Unable To Find Installed Files!" & vbCrLf & vbCrLf & "Please Reinstall ZalveNex" & vbCrLf & vbCrLf & "Be Sure To Install To The Default Directory", , "ZalveNex")
            Err.Clear()
            End
        End If

        ' Only the first row of fonts is overwritten, and Load reads that same row back at the
        ' next start.
        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        dftrs(0).Value = "MS Sans Serif"
        dftrs(1).Value = 8
        dftrs.Update()
        dftrs.Close()
        dftdbconn.Close()

        Me.TreeView1.Font = VB6.FontChangeName(Me.TreeView1.Font, "MS Sans Serif")
        Me.TreeView1.Font = VB6.FontChangeSize(Me.TreeView1.Font, 8)

    End Sub
    ''' <summary>
    ''' Same steps as the large-font menu, but saves and applies "Small Fonts" at size 7. A dynamic
    ''' cursor is used because the row is changed and written back.
    ''' </summary>
    Public Sub mnuMediumFnts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMediumFnts.Click
        stra = app_path

        On Error Resume Next

        openstring = "data Source=" + app_path + "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring + openstring)

        If Err.Number = &H80004005 Then

            MsgBox("Unable To Find Installed Files!" & vbCrLf & vbCrLf & "Please Reinstall ZalveNex" & vbCrLf & vbCrLf & "Be Sure To Install To The Default Directory", , "ZalveNex")
            Err.Clear()
            End
        End If

        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        dftrs(0).Value = "Small Fonts"
        dftrs(1).Value = 7
        dftrs.Update()
        dftrs.Close()
        dftdbconn.Close()

        Me.TreeView1.Font = VB6.FontChangeName(Me.TreeView1.Font, "Small Fonts")
        Me.TreeView1.Font = VB6.FontChangeSize(Me.TreeView1.Font, 7)

    End Sub
    ''' <summary>
    ''' Same steps again, with "Small Fonts" at size 6, the smallest of the three choices.
    ''' </summary>
    Public Sub mnuSmallFnts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSmallFnts.Click
        stra = app_path

        On Error Resume Next

        openstring = "data Source=" + app_path + "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring + openstring)

        If Err.Number = &H80004005 Then

            MsgBox("Unable To Find Installed Files!" & vbCrLf & vbCrLf & "Please Reinstall ZalveNex" & vbCrLf & vbCrLf & "Be Sure To Install To The Default Directory", , "ZalveNex")
            Err.Clear()
            End
        End If

        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        dftrs(0).Value = "Small Fonts"
        dftrs(1).Value = 6
        dftrs.Update()
        dftrs.Close()
        dftdbconn.Close()

        Me.TreeView1.Font = VB6.FontChangeName(Me.TreeView1.Font, "Small Fonts")
        Me.TreeView1.Font = VB6.FontChangeSize(Me.TreeView1.Font, 6)

    End Sub
    ''' <summary>
    ''' Leaves rsest on the row whose fields 8 and 9, joined by "_", equal the selected node's name.
    ''' When no row matches, rsest is left at EOF.
    ''' </summary>
    Private Sub findcatmatch()
        str1 = nodeselected.Text
        stra = nodeselected.Name
        intx = Len(stra)
        c = 1
        x = 0
        strc = ""
        Do Until c = 0
            x = x + 1
            strb = Strings.Left(stra, x)
            strx = Strings.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc + strx
            End If
        Loop
        ' Puts the name back together from the prefix and the rest. For "12_Walls", intx is 8 and
        ' inta is 2, so x is 5, strx is "Walls" and stra is again "12_Walls".
        inta = Len(strc)
        x = intx - (inta + 1)
        strx = Strings.Right(stra, x)
        stra = strc + "_" + strx

        Call open_rsest()

        ' Scans the whole table opened by open_rsest from its first row. The first row that
        ' matches wins.
        Do Until rsest.EOF
            If rsest.Fields(8).Value & "_" & rsest.Fields(9).Value = stra Then
                Exit Do
            End If
            rsest.MoveNext()
        Loop

    End Sub
    ''' <summary>
    ''' Splits a four-part node name into section number, section name, subsection number and
    ''' subsection name. It then looks for the row whose fields 8, 9, 13 and 14 give the same key.
    ''' </summary>
    Private Sub findsubcatmatch()
        str1 = nodeselected.Text
        stra = nodeselected.Name
        stra = nodeselected.Name

        intx = Len(stra)
        a = 1
        c = 1
        x = 0
        strc = ""
        ' Scans from the right end until a window begins with "_"; a equals x at that point. For
        ' "12_Walls_3_Framing" this stops at x = 8, so strc is the last 7 characters, "Framing",
        ' and a ends as 9.
        Do Until c = 0
            x = x + 1
            strb = Strings.Right(stra, x)
            strx = Strings.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Strings.Right(stra, a - 1)
            End If
            a = a + 1
        Loop
        subsectionName = strc

        ' With intx = 18 and a = 9 this keeps the first 10 characters, "12_Walls_3". The same
        ' right-hand scan then takes "3" as the subsection number.
        stra = Strings.Left(stra, intx - a + 1)
        x = 0
        c = 1
        a = 1
        Do Until c = 0
            x = x + 1
            strb = Strings.Right(stra, x)
            strx = Strings.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Strings.Right(stra, a - 1)
            End If
            a = a + 1
        Loop
        subsectionNumber = strc
        stra = nodeselected.Name
        intx = Len(stra)
        c = 1
        x = 0
        strc = ""
        ' Collects characters up to the first underscore, "12". A section name or subsection name
        ' holding its own underscore would split at a different place.
        Do Until c = 0
            x = x + 1
            strb = Strings.Left(stra, x)
            strx = Strings.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc + strx
            End If
        Loop

        Section_Number = strc
        ' The text after the first underscore, "Walls_3_Framing", is cut at its next underscore to
        ' give the section name "Walls".
        strx = Strings.Right(stra, intx - x)

        c = 1
        x = 0
        str1 = ""
        Do Until c = 0
            x = x + 1
            strb = Strings.Left(strx, x)
            str2 = Strings.Right(strb, 1)
            If str2 = "_" Then
                c = 0
            Else
                str1 = str1 + str2
            End If
        Loop
        strx = str1
        section_Name = strx
        ' open_rsestSql reads the section number from nd's name, so nd must be set before the
        ' call. This way only that section's rows are scanned.
        nd = nodeselected
        Call open_rsestSql()

        stra = Section_Number & "_" & section_Name & "_" & subsectionNumber & "_" & subsectionName

        Do Until rsest.EOF
            ' Null subsection fields are replaced with "_", which lets a row without a subsection
            ' still build a key to compare.
            If Not IsDBNull(rsest(13).Value) Then
                strc = rsest(13).Value
            Else
                strc = "_"
            End If
            If Not IsDBNull(rsest(14).Value) Then
                strd = rsest(14).Value
            Else
                strd = "_"
            End If
            nodekey = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd
            If nodekey = stra Then Exit Do
            rsest.MoveNext()
        Loop

    End Sub
    ''' <summary>
    ''' Does the same name split as findcatmatch but opens no recordset. It leaves the section
    ''' prefix in strc and the rest of the name in strx for the caller.
    ''' </summary>
    Private Sub findcat()
        str1 = nodeselected.Text
        stra = nodeselected.Name
        intx = Len(stra)
        c = 1
        x = 0
        strc = ""
        Do Until c = 0
            x = x + 1
            strb = Strings.Left(stra, x)
            strx = Strings.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc + strx
            End If
        Loop
        ' For "12_Walls_3", inta is 2 and x is 10 - 3 = 7, so strx ends as "Walls_3".
        inta = Len(strc)
        x = intx - (inta + 1)
        strx = Strings.Right(stra, x)

    End Sub

End Class
