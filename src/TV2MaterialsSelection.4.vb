' A materials picker form shows the estimate data as a tree and loads the record behind a clicked
' node into read-only boxes. load_categorys builds the top levels from the items recordset and
' takes the tree font from the default database. A node click rebuilds a key from each row's
' fields and compares it with the node's Name. disect_subcat_tag, open_subcategory and
' open_category split a node key into section and subsection parts and reopen rsest filtered on
' them. Every method shares module-level variables (rsest, nodex, prevnode, strx and others)
' rather than passing values.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class TV2MaterialsSelection
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clause on Command1_Click can attach to it.
    ''' </summary>
    Public WithEvents Command1 As System.Windows.Forms.Button

    ''' <summary>
    ''' Set on each node click to the node found at X, Y.
    ''' </summary>
    Dim sourcenode As TreeNode
	
	''' <summary>
	''' Expands the clicked node and, for a "subcategory", "category" or "part" tag, scans rsest for
	''' the first row whose built key equals the node's Name. It copies that row into datasrcstr and
	''' the display boxes. The first match exits, so later rows with the same key are never shown.
	''' </summary>
	Private Sub TreeView1_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
		Dim Node As System.Windows.Forms.TreeNode = eventArgs.Node
        ' Covers the steps before the category branch; inside that branch the prevnode handler
        ' takes over and stays in force for the rest of the sub.
        On Error GoTo hell

        ' the GetNodeAt function is a very handy function returning the 'node at the location specified (must be in screen coordinates)
        sourcenode = TreeView1.GetNodeAt(X, Y)
        ' nodex is the copy the rest of the sub works with.
        nodeselected = Node
        nodex = Node
        If (nodex.Tag = "category") Then
            ' While prevnode is still Nothing, reading its Text raises error 91. The handler then
            ' jumps to preve, which makes this node the first remembered category.
            On Error GoTo prevnode
            If IsDbNull(prevnode.Text) Then
                prevnode = nodex
            End If
            ' Collapses the category opened before, so only one stays expanded.
            If prevnode.Text <> nodex.Text Then
                prevnode.Collapse()
            End If
        Else
            GoTo donenodes
        End If
preve: 
        ' Reached both by fall-through and from the error handler, so the next category click can
        ' collapse this node.
        prevnode = nodex
        nodex.Expand()
donenodes: 
        ' Every exit below calls close_rsest, so the recordset opened here does not stay open
        ' after the click.
        open_rsest()
        inta = rsest.Fields.Count
        ' Sized to Fields.Count + 1 slots, so every field index from 0 to Count - 1 has a place.
        ReDim datasrcstr(inta)
        str3 = nodex.Tag

        ' A subcategory key joins fields 8, 9, 13 and 14 with underscores; e.g. 3, Walls, 2, Studs
        ' gives "3_Walls_2_Studs".
        If nodex.Tag = "subcategory" Then
            strx = nodex.Name
            stry = nodex.Text
            rsest.MoveFirst()

            Do Until rsest.EOF = True
                ' Rows whose field 3 is null never match any node.
                If IsDbNull(rsest.Fields(3).Value) Then
                Else
                    stra = CStr(rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value)
                    If strx = stra Then
                        For a = 0 To rsest.Fields.Count - 1
                            If IsDbNull(rsest.Fields(a).Value) Then
                                ' Null fields become 0, which is why a null quantity ends up as
                                ' "0" in TextBox1 and is blanked just below.
                                datasrcstr(a) = 0
                            Else
                                datasrcstr(a) = CStr(rsest.Fields(a).Value)
                            End If
                        Next 'a
                        cleartext()
                        Text1.Text = datasrcstr(8) 'Item Desc
                        SectionName.Text = datasrcstr(9) 'Item Desc
                        Text2.Text = datasrcstr(14) 'notes
                        TextBox1.Text = datasrcstr(17) 'Quantity
                        If TextBox1.Text = "0" Then TextBox1.Text = ""
                        close_rsest()
                        nodex.Expand()
                        TreeView1.SelectedNode = nodex

                        Exit Sub
                    End If
                End If

                rsest.MoveNext()
            Loop
        End If

        ' A category key is only fields 8 and 9, e.g. "3_Walls".
        If nodex.Tag = "category" Then
            strx = nodex.Name
            stry = nodex.Text
            rsest.MoveFirst()

            Do Until rsest.EOF = True
                If IsDbNull(rsest.Fields(3).Value) Then
                Else
                    stra = CStr(rsest.Fields(8).Value & "_" & rsest.Fields(9).Value)
                    If strx = stra Then
                        For a = 0 To rsest.Fields.Count - 1
                            If IsDbNull(rsest.Fields(a).Value) Then
                                datasrcstr(a) = 0
                            Else
                                datasrcstr(a) = CStr(rsest.Fields(a).Value)
                            End If
                        Next 'a
                        cleartext()
                        Text1.Text = datasrcstr(8) 'Item Desc
                        SectionName.Text = datasrcstr(9) 'Item Desc
                        close_rsest()
                        nodex.Expand()
                        TreeView1.SelectedNode = nodex
                        Exit Sub
                    End If
                End If

                rsest.MoveNext()
            Loop
        End If
        ' A part key joins ten values; each null among fields 13 to 16 is replaced by "_". A
        ' missing field 13 therefore shows as an extra underscore between separators.
        If nodex.Tag = "part" Then
            strx = nodex.Name
            stry = nodex.Text
            rsest.MoveFirst()

            Do Until rsest.EOF = True
                If IsDbNull(rsest.Fields(3).Value) Then
                Else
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

                    ' A null field 16 turns fields 17 and 18 into "_" as well. Otherwise fields 17
                    ' and 18 are converted as they are.
                    If Not IsDbNull(rsest.Fields(16).Value) Then
                        stre = CStr(rsest.Fields(16).Value)
                        strg = CStr(rsest.Fields(17).Value)
                        strf = CStr(rsest.Fields(18).Value)
                    Else
                        stre = "_"
                        strg = "_"
                        strf = "_"
                    End If

do_logic: 
                    'parent id    item name    tag       subtag
                    stra = CStr(rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & rsest.Fields(3).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf)
                    ' The node's Name must equal this string character for character, null
                    ' placeholders included, for the row to load.
                    If strx = stra Then
                        For a = 0 To rsest.Fields.Count - 1
                            If IsDbNull(rsest.Fields(a).Value) Then
                                datasrcstr(a) = 0
                            Else
                                datasrcstr(a) = CStr(rsest.Fields(a).Value)
                            End If
                        Next 'a
                        ' Only a part fills the material boxes, all at index 1 of their control
                        ' arrays.
                        txtMfr(1).Text = datasrcstr(1)
                        txtCatalogno(1).Text = datasrcstr(2)
                        txtDescription(1).Text = datasrcstr(3)
                        txtUnit(1).Text = datasrcstr(4)
                        txtMatcost(1).Text = datasrcstr(5)
                        txtLabrate(1).Text = datasrcstr(6)
                        txtTax(1).Text = datasrcstr(7) 'parent name
                        Text1.Text = datasrcstr(8) 'Item Desc
                        SectionName.Text = datasrcstr(9) 'Item Desc
                        txtmarkup(1).Text = datasrcstr(12)
                        Text2.Text = datasrcstr(14) 'notes
                        TextBox1.Text = datasrcstr(17) 'Quantity
                        If TextBox1.Text = "0" Then TextBox1.Text = ""
                        close_rsest()
                        nodex.Expand()
                        TreeView1.SelectedNode = nodex
                        Exit Sub
                    End If
                End If

                rsest.MoveNext()
            Loop
        End If
' Reached when no row matched; the node is still expanded and selected, and the boxes keep what
' they held.
logicdone: 
        nodex.Expand()
        TreeView1.SelectedNode = nodex
        close_rsest()
        Exit Sub

' Error 91 comes from the empty prevnode above; error 35601 resumes at the next statement. Any
' other error is shown and ends the click.
prevnode:
        Select Case Err.Number
            Case 91
                Err.Clear()
                GoTo preve
            Case 35601
                Resume Next
        End Select
        MsgBox(Err.Description & "  " & CStr(Err.Number), MsgBoxStyle.OKOnly, "Contoso Suite")
        Exit Sub
' Covers errors raised before the category branch installs its own handler.
hell:
        MsgBox(Err.Description & "  " & CStr(Err.Number), MsgBoxStyle.OKOnly, "Contoso Suite")
        Exit Sub
    End Sub
	
	Private Sub mnusmallfnts_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusmallfnts.Click
		
	End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch: root node, one category per run of equal section numbers,
    ''' each with a placeholder child.
    ''' </summary>
    Public Sub load_categorys()
        Dim inta As Integer

        TreeView1.Nodes.Clear()
        TreeView1.HotTracking = True
        stra = app_path
        ' This stays in force for the rest of the sub, so a failed font read is skipped and the
        ' tree still loads. Only a data source that fails to open is shown, and the load stops there.
        On Error Resume Next
        ' Opens the default database under app_path through the Jet OLE DB provider.
        openstring = "data Source=" & app_path & "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring & openstring)
        ' When the database cannot be opened, the message is shown and End stops the whole
        ' application, not just this load.
        If Err.Number = -2147467259 Then
            MsgBox("Unable To Find Installed Files!" & vbNewLine & vbNewLine & "Please Reinstall Contoso Suite" & vbNewLine & vbNewLine & "Be Sure To Install To The Default Directory")
            Err.Clear()
            End
        End If
        ' The first row of the fonts table supplies the tree font's name (field 0) and size (field
        ' 1).
        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        stra = dftrs.Fields(0).Value
        X = dftrs.Fields(1).Value

        TreeView1.Font = VB6.FontChangeName(TreeView1.Font, stra)
        TreeView1.Font = VB6.FontChangeSize(TreeView1.Font, X)

dontrun: 
        dftrs.Close()
        dftdbconn.Close()
        ' The detail boxes are display-only; node clicks fill them from code.
        Text1.Enabled = False
        SectionName.Enabled = False
        Text2.Enabled = False
        TextBox1.Enabled = False
        txtDescription(1).Enabled = False
        txtUnit(1).Enabled = False
        txtMatcost(1).Enabled = False
        txtLabrate(1).Enabled = False
        txtTax(1).Enabled = False
        txtmarkup(1).Enabled = False
        txtMfr(1).Enabled = False
        txtCatalogno(1).Enabled = False

        Call cleartext()

        ' Cleared here so the check below reflects only open_rsest_2, not an earlier font read
        ' skipped by Resume Next.
        Err.Clear()
        open_rsest_2()
        If Err.Number <> 0 Then
            MsgBox(Err.Description & "  " & CStr(Err.Number), MsgBoxStyle.OKOnly, "Contoso Suite")
            Exit Sub
        End If

        ' An empty recordset gets one seed row (section 1, item "Item1") so the tree always has a
        ' category.
        If rsest.BOF Then
            rsest.AddNew()
            rsest.Fields(0).Value = "1"
            rsest.Fields(3).Value = "Item1"
            rsest.Fields(8).Value = "1"
            rsest.Fields(9).Value = "Section/Catagory1"
            rsest.Update()
        End If

        intx = rsest.RecordCount
        TreeView1.ShowLines = True
        TreeView1.ShowRootLines = True
        'cat
        nodedb1 = TreeView1.Nodes.Add(datasrc)
        ' The root tag "mdb" matches none of the tags the click handler reads, so clicking the
        ' root only expands and selects it.
        nodedb1.Tag = "mdb"

        inta = nodedb1.Index
        rsest.MoveFirst()

        ' strb holds the section number of the current run.
        strb = rsest.Fields(8).Value

        ' One node is added per run of equal field 8 values, so rows must arrive grouped by
        ' section. Section values 1,1,2 give two nodes; 1,2,1 would give three.
        Do Until rsest.EOF
            stry = rsest.Fields(9).Value
            strx = rsest.Fields(8).Value
            stra = strx & "_" & stry

            nodex1 = nodedb1.Nodes.Add(rsest.Fields(9).Value)
            nodex1.Tag = "category~" & stra
            ' The placeholder "item" child gives each category an expand glyph before its rows are
            ' read.
            nodea1 = nodex1.Nodes.Add("item")
            rsest.MoveNext()

            Do Until rsest.EOF
                If rsest.Fields(8).Value = strb Then
                    rsest.MoveNext()
                Else
                    strb = rsest.Fields(8).Value
                    Exit Do
                End If
            Loop
        Loop
        nodedb1.Expand()
    End Sub 'load_categorys




    ''' <summary>
    ''' Splits the node key as SectionNumber_SectionName_SubNumber_SubName into the four shared
    ''' variables. Each scan ends only on an underscore, so the key needs all three separators.
    ''' </summary>
    Public Sub disect_subcat_tag(ByVal subcat_tag As String)
        Dim i As Integer

        get_node_key(subcat_tag)
        stra = node_key
        intx = Len(stra)
        inta = 1
        inty = 0
        i = 0
        c = 1
        strc = ""
        ' Scans back from the right end until the last underscore. For "3_Walls_2_Studs" it stops
        ' at i = 6 and takes "Studs".
        Do While c
            i = i + 1
            strb = Microsoft.VisualBasic.Right(stra, i)
            strx = Microsoft.VisualBasic.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, inta - 1)
            End If
            inta = inta + 1
        Loop
        subsectionName = strc
        ' Keeps the text before the last underscore, Left(15 - 7 + 1) = "3_Walls_2".
        stra = Microsoft.VisualBasic.Left(stra, intx - inta + 1)
        inty = 0
        c = 1
        b = 1
        ' Scans that text back to its last underscore, giving the subsection number "2".
        Do While c
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = Microsoft.VisualBasic.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, b - 1)
            End If
            a = a + 1
            b = b + 1
        Loop
        subsectionNumber = strc


        ' Reads from the left up to the first underscore to get the section number, "3"; inty ends
        ' at that underscore's position.
        stra = node_key
        intx = Len(stra)
        c = 1
        inty = 0
        strc = ""
        Do While c
            inty = inty + 1
            strb = Microsoft.VisualBasic.Left(stra, inty)
            strx = Microsoft.VisualBasic.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop
        Section_Number = strc


        ' Drops the section number and its underscore, leaving "Walls_2_Studs"; the next scan
        ' stops at the following underscore, so the section name must not contain "_".
        strx = Microsoft.VisualBasic.Right(stra, intx - inty)

        c = 1
        i = 0
        str1 = ""
        Do While c
            i = i + 1
            strb = VB.Left(strx, i)
            str2 = Microsoft.VisualBasic.Right(strb, 1)
            If str2 = "_" Then
                c = 0
            Else
                str1 = str1 & str2
            End If
        Loop
        section_Name = str1
    End Sub


    ''' <summary>
    ''' Reopens rsest on the items of one subsection, ordered by Tag and subtag.
    ''' </summary>
    Public Sub open_subcategory(ByVal node_tag As String)
        disect_subcat_tag(node_tag)
        intx = subsectionNumber
        inta = Section_Number
        ' Opens the shared estimate connection only when it is closed, so repeated calls reuse it.
        If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        If rsest.State = 1 Then rsest.Close()
        ' The section and subsection numbers are placed directly into the SQL text.
        rsest.Open("select * from [items] where [SectionNumber] = " & inta & " and [subSectionNumber] = " & intx & " Order By   Tag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
    End Sub

    ''' <summary>
    ''' Reopens rsest on all items of one section; the section number is read from the node key.
    ''' </summary>
    Public Sub open_category(ByVal node_tag As String)
        If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        If rsest.State = 1 Then rsest.Close()

        get_node_key(node_tag)
        str2 = node_key
        inta = 1
        inty = 1
        strx = ""
        intx = Len(str2)
        ' Collects characters up to the first underscore, e.g. "3_Walls" gives "3".
        Do While inty
            stra = Microsoft.VisualBasic.Left(str2, inta)
            strb = Microsoft.VisualBasic.Right(stra, 1)
            If strb = "_" Then
                inty = 0
            Else
                strx = strx & strb
                inta = inta + 1
            End If
            If inta = intx Then
                strx = strx & strb
                inty = 0
            End If
        Loop
        intx = strx

        If rsest.State Then rsest.Close()
        ' Ordering by SubSectionNumber keeps each subsection's rows together.
        rsest.Open("select * from items where SectionNumber = " & intx & " Order By   SubSectionNumber, Tag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

    End Sub

    ''' <summary>
    ''' Shows the tree of the current data source (an old 16-column one is brought up to date first).
    ''' </summary>
    Private Sub TV2MaterialsSelection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The category last opened belonged to an earlier picker's tree.
        prevnode1 = Nothing
        ' Runs before load_categorys so the tree is built from the data source after it has been
        ' updated.
        datasource_update()
        load_categorys()
    End Sub

    ''' <summary>
    ''' The menu item does the same as the Command1 button.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Command1_Click(Command1, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Hides the picker and returns to the take-off grid, scrolled so the selected row is at the
    ''' top.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Visible = False
        ' RowSel is taken as the row to return to; setting Row makes it the current row for the
        ' colour set below.
        currow = EstmateTakeOffForm.MSHFlexGrid2.RowSel
        EstmateTakeOffForm.MSHFlexGrid2.Row = currow
        EstmateTakeOffForm.MSHFlexGrid2.TopRow = currow
        EstmateTakeOffForm.MSHFlexGrid2.Focus()
        ' The OLE colour value is converted because the grid property takes a .NET Color.
        EstmateTakeOffForm.MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
        EstmateTakeOffForm.BringToFront()
    End Sub
End Class
