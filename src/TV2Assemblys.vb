' Lets the user browse a tree of categories, groups and subcategories built from the rsest
' recordset, and add parts from it to the assembly open in AssemblyForm. On load it reads the
' tree's font from the fonts table, makes every detail box read-only, makes sure rsest has at
' least one row, and builds the categories. check_subcategory fills a subcategory with part nodes
' whose Tag packs that row's fields. Double-clicking a part finds its row again from that Tag and
' writes an AssemblyDetail line plus a grid row. Much state, such as rsest, nodex and the str
' variables, lives outside these methods, so calls that set them must run before the ones that
' read them.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel.Design
Imports Microsoft.VisualBasic.Compatibility
Imports ADODB
Partial Friend Class TV2Assemblys
    Inherits System.Windows.Forms.Form
#Region "Upgrade Support "
    Public Sub VB6_AddADODataBinding()
    End Sub
    Public Sub VB6_RemoveADODataBinding()
    End Sub
#End Region
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Public WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Shape1 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents _lblFieldLabel_17 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_18 As System.Windows.Forms.Label
    Public WithEvents _Frame2_1 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents SectionName As System.Windows.Forms.TextBox
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents _txtmarkup_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtTax_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtLabrate_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtMatcost_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtUnit_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtDescription_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtCatalogno_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtMfr_1 As System.Windows.Forms.TextBox
    Public WithEvents _lblFieldLabel_19 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_16 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_15 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_14 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_11 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblFieldLabel_0 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents Label22 As System.Windows.Forms.Label

    ''' <summary>
    ''' Empties every detail box and hides TextBox2 with its label, so details of an earlier choice
    ''' never stay beside a newly opened subcategory.
    ''' </summary>
    Private Sub cleartext()
        SectionName.Text = ""
        Text1.Text = ""
        Text2.Text = ""
        TextBox1.Text = ""
        _txtDescription_1.Text = ""
        _txtUnit_1.Text = ""
        _txtMatcost_1.Text = ""
        _txtLabrate_1.Text = ""
        _txtTax_1.Text = ""
        _txtmarkup_1.Text = ""
        _txtMfr_1.Text = ""
        _txtCatalogno_1.Text = ""
        TextBox2.Text = ""
        TextBox2.Visible = False
        Label22.Visible = False
    End Sub
    Private Sub CloseButton_Click()
        Me.Close()
    End Sub
    Private Sub CmdExit_Click()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Hides the form instead of closing it, so FormClosed and close_rsest do not run and the built
    ''' tree stays for the next use. It then hands control back to AssemblyForm with the selected
    ''' grid row scrolled to the top and highlighted.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Visible = False
        currow = AssemblyForm.MSHFlexGrid2.RowSel
        ' Row must be set to the selection before CellBackColor, because the colour applies to the
        ' current cell.
        AssemblyForm.MSHFlexGrid2.Row = currow
        AssemblyForm.MSHFlexGrid2.TopRow = currow
        AssemblyForm.MSHFlexGrid2.Focus()
        AssemblyForm.MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
        AssemblyForm.BringToFront()
    End Sub
    Private Sub TV2Assemblys_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Releases the rsest recordset that Load opened with open_rsest_2.
        close_rsest()
    End Sub
    Private Sub TV2Assemblys_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub
    Private Sub TV2Assemblys_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        TreeView1.HotTracking = True
        ' No category of this tree is open yet; prevnode1 may still hold one of a closed picker's tree.
        prevnode1 = Nothing

        ' Under Resume Next, only the connection error tested below is handled. Any other failure
        ' while reading the font is skipped, and the tree keeps its existing font.
        stra = app_path

        On Error Resume Next

        openstring = "data Source=" & app_path & "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        'open the database
        dftdbconn.Open(dftprovstring & openstring)
        ' This error from Open shows a message and then End stops the whole application, not just
        ' this form.
        If Err.Number = -2147467259 Then
            MsgBox("Unable To Find Installed Files!" & vbCrLf & vbCrLf & "Please Reinstall Brightline Suite" & vbCrLf & vbCrLf & "Be Sure To Install To The Default Directory")
            Err.Clear()
            End
        End If
        ' Only the first row of fonts is read: column 0 is the font name and column 1 the size.
        ' The font menu items below write that same row.
        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        stra = dftrs.Fields(0).Value
        X = dftrs.Fields(1).Value
        TreeView1.Font = VB6.FontChangeName(TreeView1.Font, stra)
        TreeView1.Font = VB6.FontChangeSize(TreeView1.Font, X)
        dftrs.Close()
        dftdbconn.Close()

        ' These boxes only show the chosen node's details, so none of them accepts typing.
        Text1.ReadOnly = True
        SectionName.ReadOnly = True
        Text2.ReadOnly = True
        TextBox1.ReadOnly = True


        _txtDescription_1.ReadOnly = True
        _txtUnit_1.ReadOnly = True
        _txtMatcost_1.ReadOnly = True
        _txtLabrate_1.ReadOnly = True
        _txtTax_1.ReadOnly = True
        _txtmarkup_1.ReadOnly = True
        _txtMfr_1.ReadOnly = True
        _txtCatalogno_1.ReadOnly = True


        cleartext()

        ' Frame2 is indexed like a control array: its first box is titled with the data source
        ' name and its second with "details".
        Frame2(0).Text = datasrc
        Frame2(1).Text = "details"
        datasource_update()
        open_rsest_2()
        ' BOF right after opening means the recordset is empty. One row is seeded so the tree has
        ' something to show, e.g. "Section/Catagory" & 1 gives the name "Section/Catagory1".
        If rsest.BOF Then
            rsest.AddNew()
            rsest.Fields(0).Value = "1"
            rsest.Fields(3).Value = "Item1"
            rsest.Fields(8).Value = "1"
            rsest.Fields(9).Value = "Section/Catagory" & 1
            rsest.Update()
        End If

        intx = rsest.RecordCount
        ' From here on, errors jump to L1. Both 35601 and any other number resume at the next
        ' statement, so a failure in load_categorys never stops the load.
        On Error GoTo L1

        load_categorys()
        TreeView1.Focus()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
L1:
        Select Case Err.Number
            Case 35601
                Resume Next
        End Select
        Resume Next

    End Sub
    ''' <summary>
    ''' Closes this form and then shows ZalveNex in its place.
    ''' </summary>
    Private Sub mnuExit_Click()
        Me.Close()
        ZalveNex.Show()
    End Sub
    Private Sub mnuEstReturn_Click()
        Command1_Click(Command1, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' The menu entry has the same effect as Command1: it hides the form and returns to the
    ''' assembly grid.
    ''' </summary>
    Public Sub mnuEstRetun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEstRetun.Click
        Command1_Click(Command1, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Writes "MS Sans Serif" at size 8 into the first fonts row, so the next Load restores it,
    ''' then applies it to the tree at once. Unlike Load's static cursor, this uses a dynamic cursor
    ''' so the row can be updated.
    ''' </summary>
    Public Sub mnuLargeFnts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLargeFnts.Click
        stra = app_path
        On Error Resume Next
        openstring = "data Source=" & app_path & "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring & openstring)
        If Err.Number = -2147467259 Then
            MsgBox("Unable To Find Installed Files!" & vbCrLf & vbCrLf & "Please Reinstall Brightline Suite" & vbCrLf & vbCrLf & "Be Sure To Install To The Default Directory", , "Brightline Suite")
            Err.Clear()
            End
        End If
        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        dftrs.Fields(0).Value = "MS Sans Serif"
        dftrs.Fields(1).Value = 8
        dftrs.Update()
        dftrs.Close()

        dftdbconn.Close()
        TreeView1.Font = VB6.FontChangeName(TreeView1.Font, "MS Sans Serif")
        TreeView1.Font = VB6.FontChangeSize(TreeView1.Font, 8)
    End Sub
    ''' <summary>
    ''' Same as the large setting, but stores and applies "Small Fonts" at size 7.
    ''' </summary>
    Public Sub mnuMediumFnts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMediumFnts.Click
        stra = app_path
        On Error Resume Next
        openstring = "data Source=" & app_path & "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring & openstring)
        If Err.Number = -2147467259 Then
            MsgBox("Unable To Find Installed Files!" & vbCrLf & vbCrLf & "Please Reinstall Brightline Suite" & vbCrLf & vbCrLf & "Be Sure To Install To The Default Directory", , "Brightline Suite")
            Err.Clear()
            End
        End If
        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        dftrs.Fields(0).Value = "Small Fonts"
        dftrs.Fields(1).Value = 7
        dftrs.Update()
        dftrs.Close()

        dftdbconn.Close()
        TreeView1.Font = VB6.FontChangeName(TreeView1.Font, "Small Fonts")
        TreeView1.Font = VB6.FontChangeSize(TreeView1.Font, 7)
    End Sub
    ''' <summary>
    ''' Same as the large setting, but stores and applies "Small Fonts" at size 6.
    ''' </summary>
    Public Sub mnuSmallFnts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSmallFnts.Click

        stra = app_path
        On Error Resume Next
        openstring = "data Source=" & app_path & "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring & openstring)
        If Err.Number = -2147467259 Then
            MsgBox("Unable To Find Installed Files!" & vbCrLf & vbCrLf & "Please Reinstall Brightline Suite" & vbCrLf & vbCrLf & "Be Sure To Install To The Default Directory", , "Brightline Suite")
            Err.Clear()
            End
        End If
        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        dftrs.Fields(0).Value = "Small Fonts"
        dftrs.Fields(1).Value = 6
        dftrs.Update()
        dftrs.Close()
        dftdbconn.Close()
        TreeView1.Font = VB6.FontChangeName(TreeView1.Font, "Small Fonts")
        TreeView1.Font = VB6.FontChangeSize(TreeView1.Font, 6)
    End Sub

    ''' <summary>
    ''' Fills a subcategory node with its parts the first time it is opened. Nodes whose Tag does
    ''' not start with "subcategory" are left as they are.
    ''' </summary>
    Private Sub check_subcategory(ByVal tree_node As System.Windows.Forms.TreeNode)
        Dim parent_parent_node As System.Windows.Forms.TreeNode
        On Error GoTo err_hand
        nodex1 = tree_node
        If VB.Left(CStr(nodex1.Tag), 11) = "subcategory" Then
            ' The count is recursive, so more than one descendant means the node was filled
            ' before. A node with at most one child is cleared and rebuilt.
            If nodex1.GetNodeCount(True) > 1 Then
                Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            Else
                nodex1.Nodes.Clear()
                'Export the items in the subcategory to the item treeview.
                parent_parent_node = nodex1.Parent
                ' Under a category, the rows are selected by the node's own Tag. Under a group,
                ' the group is opened first, then the subcategory within it.
                If VB.Left(CStr(parent_parent_node.Tag), 8) = "category" Then
                    open_subcategory(CStr(nodex1.Tag))
                ElseIf VB.Left(CStr(parent_parent_node.Tag), 5) = "group" Then
                    open_group(CStr(parent_parent_node.Tag))
                    open_group_subcategory(nodex1)
                End If
                ' No rows were selected, so the node stays empty.
                If rsest.BOF Then
                    Exit Sub
                End If
                rsest.MoveFirst()
                Do While Not rsest.EOF
                    ' Rows with a non-null field 16 that differs from GroupNumber belong to
                    ' another group. GoTo jumps to the Loop statement after moving past them.
                    If Not IsDbNull(rsest.Fields(16).Value) Then
                        If rsest.Fields(16).Value <> GroupNumber Then
                            rsest.MoveNext()
                            GoTo more_records
                        End If
                    End If
                    ' A row with no name becomes a blank "space" node. Its Tag does not start with
                    ' "part", so double-clicking it does nothing.
                    If Not IsDbNull(rsest.Fields(3).Value) Then
                        strb = CStr(rsest.Fields(3).Value)
                        stra1 = "part"
                    Else
                        strb = " "
                        stra1 = "space"
                    End If
                    nodea1 = nodex1.Nodes.Add(strb)
                    If Not IsDbNull(rsest.Fields(16).Value) Then
                        stre = CStr(rsest.Fields(16).Value)
                    Else
                        stre = "_"
                    End If

                    If Not IsDbNull(rsest.Fields(17).Value) Then
                        strg = CStr(rsest.Fields(17).Value)
                    Else
                        strg = "_"
                    End If
                    If Not IsDbNull(rsest.Fields(18).Value) Then
                        strf = CStr(rsest.Fields(18).Value)
                    Else
                        strf = "_"
                    End If
                    If Not IsDbNull(rsest.Fields(13).Value) Then
                        strc = CStr(rsest.Fields(13).Value)
                    Else
                        strc = "_"
                    End If
                    If Not IsDbNull(rsest.Fields(14).Value) Then
                        strd = CStr(rsest.Fields(14).Value)
                    Else
                        strd = "_"
                    End If
                    If Not IsDbNull(rsest.Fields(15).Value) Then
                        str2 = CStr(rsest.Fields(15).Value)
                    Else
                        str2 = "_"
                    End If
                    ' The Tag packs the row's fields as 8_0_name_9_13_14_15_16_17_18, with "_"
                    ' standing in for each null. E.g. the seeded row gives
                    ' "part~1_1_Item1_Section/Catagory1" followed by twelve underscores.
                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & strb & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
                    nodea1.Tag = stra1 & "~" & stra
                    rsest.MoveNext()

more_records:
                Loop
                ' Under a category, the parent is the section. Under a group, the grandparent is
                ' the section and the parent fills TextBox1.
                cleartext()
                If VB.Left(CStr(nodex1.Parent.Tag), 8) = "category" Then
                    SectionName.Text = nodex1.Parent.Text
                    TextBox1.Text = ""
                ElseIf VB.Left(CStr(nodex1.Parent.Tag), 5) = "group" Then
                    SectionName.Text = nodex1.Parent.Parent.Text
                    TextBox1.Text = nodex1.Parent.Text
                End If
                Text2.Text = subsectionName
                Cursor = System.Windows.Forms.Cursors.Default
            End If
            Exit Sub
        End If
        Exit Sub

' Shows the error, rebuilds the whole tree from load_categorys, and selects nodex1 again if one
' was set.
err_hand:
        MsgBox(Err.Description)
        TreeView1.Nodes.Clear()
        load_categorys()
        TreeView1.Focus()
        If nodex1 Is Nothing = False Then
            TreeView1.SelectedNode = nodex1
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Double-clicking a part adds it to the assembly being made, as TV2Assembly2 adds parts for
    ''' AsemblyEditForm: a new AssemblyDetail line of AssemblyId numbered after the grid's last line,
    ''' with the part's values (its cost marked up by its markup; a missing value counts 0), and a
    ''' grid row for it. Any other node only drops the choice.
    ''' </summary>
    Private Sub TreeView1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TreeView1.DoubleClick
        ' Short holds the grid's row count, which is used both for the line number and for the row
        ' index.
        Dim grid_rows As Short
        ' nodex holds the node chosen in the tree. It is cleared after each double-click, so a new
        ' choice is needed every time.
        If nodex Is Nothing Then Exit Sub
        If VB.Left(nodex.Tag, 4) <> "part" Then
            nodex = Nothing
            Exit Sub
        End If
        ' get_node_key takes node_key from the Tag. get_string builds str1 from the current row,
        ' and the first row whose str1 matches is the part. Rows with no name are skipped.
        get_node_key(nodex.Tag)
        open_rsest()
        Do Until rsest.EOF
            If Not IsDBNull(rsest.Fields(3).Value) Then
                get_string()
                If str1 = node_key Then Exit Do
            End If
            rsest.MoveNext()
        Loop
        ' EOF here means no row matched, so nothing is added and only the recordset is closed.
        If Not rsest.EOF Then
            ' Nulls are copied as "0" so the price arithmetic below never meets a DBNull. The
            ' array gets one more slot than there are fields.
            ReDim datasrcstr(rsest.Fields.Count)
            For a = 0 To rsest.Fields.Count - 1
                If IsDBNull(rsest.Fields(a).Value) Then
                    datasrcstr(a) = "0"
                Else
                    datasrcstr(a) = rsest.Fields(a).Value
                End If
            Next
            grid_rows = AssemblyForm.MSHFlexGrid2.Rows
            AssemblyForm.open_AssemblyDetail()
            edrs.AddNew()
            edrs.Fields(0).Value = grid_rows - 1
            edrs.Fields(1).Value = datasrcstr(1)
            edrs.Fields(2).Value = datasrcstr(2)
            edrs.Fields(4).Value = datasrcstr(3)
            edrs.Fields(5).Value = datasrcstr(4)
            ' Cost plus markup percent: a cost of 10 with markup 20 gives 10 + 10 × 0.2 = 12.
            edrs.Fields(6).Value = datasrcstr(5) + (datasrcstr(5) * (datasrcstr(12) / 100))
            edrs.Fields(7).Value = datasrcstr(6)
            edrs.Fields(8).Value = datasrcstr(7)
            edrs.Fields(12).Value = datasrcstr(8)
            edrs.Fields(13).Value = datasrcstr(9)
            edrs.Fields(14).Value = datasrcstr(10)
            ' The markup itself is also stored, alongside the marked-up price in field 6.
            edrs.Fields(16).Value = datasrcstr(12)
            edrs.Fields(17).Value = AssemblyId
            edrs.Update()
            AssemblyForm.MSHFlexGrid2.AddItem(grid_rows - 1)
            For a = 2 To 6
                ' Grid columns 2 to 6 show the stored fields 4 to 8: name, unit, marked-up price
                ' and the next two values.
                AssemblyForm.MSHFlexGrid2.set_TextMatrix(grid_rows, a, edrs.Fields(a + 2).Value)
            Next
            close_AssemblyDetail()
        End If
        close_rsest()
        nodex = Nothing
    End Sub
End Class
