' Builds a tree of sections from an items recordset and, when a node is clicked, finds the
' matching record and shows its fields in the form's text boxes. load_categorys must run first: it
' applies the font stored in the data file, disables the text boxes and adds one category node per
' run of records sharing a section number. Category tags have the form "category~Number_Name", and
' the helper routines get the text after the "~" and split it on "_". The methods share form- or
' module-level variables (stra, strx, inta, rsest and others), so each call overwrites values
' another call may have left behind. A right-click shows the context menu, and its item runs the
' same handler as Command1.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class TV2Assemblys
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The context menu item's click handler calls this button's click handler directly.
    ''' </summary>
    Public WithEvents Command1 As System.Windows.Forms.Button

    ''' <summary>
    ''' Set on every node click to whatever GetNodeAt returns for the X and Y values in scope at
    ''' that point.
    ''' </summary>
    Dim sourcenode As System.Windows.Forms.TreeNode


    Private Sub TreeView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseUp
        ' MouseButtons values are bit flags, so dividing gives 1 for Left (&H100000) and 2 for
        ' Right (&H200000).
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        If Button = 2 Then ' Right mouse button usage for right click
            ContextMenuStrip1.Show()
        End If
    End Sub

    Private Sub TreeView1_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick

        Dim Node As System.Windows.Forms.TreeNode = eventArgs.Node

        sourcenode = TreeView1.GetNodeAt(X, Y)
        nodeselected = Node
        nodex = Node


        ' The error handler is installed, and the previous category collapsed, only when the tag
        ' is exactly "category". Any other tag skips to 201 with no handler active.
        If Node.Tag = "category" Then
            On Error GoTo RouteError
            ' On the first category click prevnode is Nothing, so reading its Text raises error
            ' 91, and RouteError resumes at 200, which sets prevnode.
            If IsDBNull(prevnode.Text) Then prevnode.Text = Node.Text
            ' Collapsing the previously clicked category when a different one is clicked leaves
            ' only one category expanded.
            If prevnode.Text <> Node.Text Then
                prevnode.Collapse()
            End If
        Else : GoTo 201
        End If
200:
        prevnode = Node
        nodex.Expand()


201:

        open_rsest()
        inta = rsest.Fields.Count
        ' Sized to the field count, so each field's value goes into the slot with the same index.
        ReDim datasrcstr(inta)
        str3 = CStr(nodex.Tag)

        ' A subcategory's key is its Name, matched against fields 8, 9, 13 and 14 joined by "_",
        ' for example "2_Wiring_3_Boxes".
        If nodex.Tag = "subcategory" Then
            strx = nodex.Name   '' The Key ID is passed as the Name 
            stry = nodex.Text

            rsest.MoveFirst()
            Do While rsest.EOF = False
                ' A record whose field 3 is null can never be matched and is stepped over.
                If IsDBNull(rsest.Fields(3).Value) Then GoTo 2000
                stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                If strx = stra Then
                    For a = 0 To rsest.Fields.Count - 1
                        If IsDBNull(rsest.Fields(a).Value) Then
                            ' Null fields are stored as 0, so the text boxes show "0" for them.
                            datasrcstr(a) = 0
                        Else
                            datasrcstr(a) = rsest.Fields(a).Value
                        End If
                    Next a
                    cleartext()
                    Text1.Text = datasrcstr(8)      '' SectionNumber Value 
                    SectionName.Text = datasrcstr(9)  ''Name Of Section
                    Text2.Text = datasrcstr(14)      ''SubSection name
                    ' Each branch that finds a match closes rsest before exiting, and the no-match
                    ' path closes it at the end.
                    close_rsest()
                    nodex.Expand()
                    TreeView1.SelectedNode = nodex
                    Exit Sub
                End If
2000:           rsest.MoveNext()
            Loop
        Else : GoTo MSKIP
        End If
MSKIP:
        If nodex.Tag = "category" Then
            strx = nodex.Name
            stry = nodex.Text
            rsest.MoveFirst()
            Do While rsest.EOF = False
                If IsDBNull(rsest.Fields(3).Value) Then GoTo 2005
                ' A category's key is field 8 and field 9 joined by "_", for example "2_Wiring".
                stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value
                If (strx = stra) Then
                    For a = 0 To rsest.Fields.Count - 1
                        If IsDBNull(rsest.Fields(a).Value) Then
                            datasrcstr(a) = 0
                        Else
                            datasrcstr(a) = rsest.Fields(a).Value
                        End If
nskip2:             Next a
                    cleartext()
                    Text1.Text = datasrcstr(8)
                    SectionName.Text = datasrcstr(9)
                    close_rsest()
                    nodex.Expand()
                    TreeView1.SelectedNode = nodex
                    Exit Sub
                End If
2005:           rsest.MoveNext()
            Loop
        Else : GoTo MSKIP2
        End If
MSKIP2:

        If nodex.Tag = "part" Then
            strx = nodex.Name
            stry = nodex.Text
            rsest.MoveFirst()
            Do While rsest.EOF = False
                If IsDBNull(rsest.Fields(3).Value) Then GoTo 2010
                ' Each null among fields 13 to 16 becomes "_", so the key always has ten
                ' "_"-separated parts. A null field 13, for example, yields "__" between its
                ' neighbours.
                If Not IsDBNull(rsest.Fields(13).Value) Then
                    strc = rsest.Fields(13).Value
                Else
                    strc = "_"
                End If
                If Not IsDBNull(rsest.Fields(14).Value) Then
                    strd = rsest.Fields(14).Value
                Else
                    strd = "_"
                End If
                If Not IsDBNull(rsest.Fields(15).Value) Then
                    str2 = rsest.Fields(15).Value
                Else
                    str2 = "_"
                End If
                ' When field 16 is null, fields 16, 17 and 18 are all replaced by "_". When it is
                ' not null, fields 17 and 18 are read as they are.
                If Not IsDBNull(rsest.Fields(16).Value) Then
                    stre = rsest.Fields(16).Value
                    strg = rsest.Fields(17).Value
                    strf = rsest.Fields(18).Value
                Else
                    stre = "_"
                    strg = "_"
                    strf = "_"
                End If
                stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & rsest.Fields(3).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf

                If strx = stra Then

                    For a = 0 To rsest.Fields.Count - 1
                        If IsDBNull(rsest.Fields(a).Value) Then
                            datasrcstr(a) = 0
                        Else
                            datasrcstr(a) = rsest.Fields(a).Value
                        End If
                    Next a
                    _txtMfr_1.Text = datasrcstr(1)   ''Manufacturer
                    _txtCatalogno_1.Text = datasrcstr(2)  '' Catalog Number
                    _txtDescription_1.Text = datasrcstr(3) ''Item Description
                    _txtUnit_1.Text = datasrcstr(4)  'Unit
                    _txtMatcost_1.Text = datasrcstr(5)  ''MatCost
                    _txtLabrate_1.Text = datasrcstr(6) ''Labor Rate
                    _txtTax_1.Text = datasrcstr(7)  'Tax
                    Text1.Text = datasrcstr(8)      'SectionNumber
                    SectionName.Text = datasrcstr(9)   'Name Of Section
                    _txtmarkup_1.Text = datasrcstr(12) 'Markup
                    Text2.Text = datasrcstr(14)      'SubSection name
                    close_rsest()
                    nodex.Expand()
                    TreeView1.SelectedNode = nodex
                    Exit Sub
                End If
2010:           rsest.MoveNext()
            Loop
        Else : GoTo MSKIP3
        End If
MSKIP3:
        ' If no record matched, or the tag matched none of the three kinds, the node is still
        ' expanded and selected, and the text boxes keep their previous contents.
        nodex.Expand()
        TreeView1.SelectedNode = nodex
        close_rsest()
NextStep:
        Exit Sub
RouteError:
        ' Error 91 sends control back to 200 so the first category click still records prevnode
        ' and expands. Error 35601 continues with the statement after the one that failed.
        Select Case Err.Number
            Case 91
                Resume 200
            Case 35601
                Resume Next
        End Select

        ' Any other error is shown with its number, and the handler then leaves the routine
        ' through NextStep.
        MsgBox(Err.Description & "  " & CStr(Err.Number), MsgBoxStyle.OkOnly, "Harborline Apps")
        Resume NextStep
    End Sub


    ''' <summary>
    ''' Rebuilds the whole tree: it applies the stored font, disables and clears the text boxes,
    ''' opens the items recordset, and adds one node per section under a single root.
    ''' </summary>
    Sub load_categorys() '' A Non standard way to maintain a treeview control since the data is in a table not in a database compatable array

        TreeView1.Nodes.Clear()

        TreeView1.HotTracking = True  ''Hot means changing color and or underlined when mouse moves over a node

        stra = app_path ''<---application path dir location
        ' From here to the end of the procedure, any error is skipped silently, including in the
        ' font step. Only a data source that fails to open is shown, and the load stops there.
        On Error Resume Next
        openstring = "data Source=" & app_path & "sosdft.mdb"   ''IS STORED IN APP_PATH VARIABLE
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring & openstring)
        ' This error number on opening the default data source is treated as missing installed
        ' files, and End then terminates the whole application.
        If Err.Number = -2147467259 Then
            MsgBox("Unable To Find Installed Files!" & vbCrLf & vbCrLf & "Please Reinstall Harborline Apps" & vbCrLf & vbCrLf & "Be Sure To Install To The Default Directory")

            Err.Clear()
            End
        End If
101:
        ' Only the first row of fonts is used: field 0 is the font name and field 1 the size. The
        ' size is held in the shared X before being applied.
        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        stra = dftrs.Fields(0).Value
        X = dftrs.Fields(1).Value
102:
        TreeView1.Font = VB6.FontChangeName(TreeView1.Font, stra)
        TreeView1.Font = VB6.FontChangeSize(TreeView1.Font, X)


        dftrs.Close()


        dftdbconn.Close()

        Text1.Enabled = False
        SectionName.Enabled = False
        Text2.Enabled = False
        TextBox1.Enabled = False
        _txtDescription_1.Enabled = False
        _txtUnit_1.Enabled = False
        _txtMatcost_1.Enabled = False
        _txtLabrate_1.Enabled = False
        _txtTax_1.Enabled = False
        _txtmarkup_1.Enabled = False
        _txtMfr_1.Enabled = False
        _txtCatalogno_1.Enabled = False

        cleartext()

        ' Clearing first ensures the check below sees only an error raised by open_rsest_2.
        Err.Clear()
        open_rsest_2() ''backup old open way
        If Err.Number <> 0 Then
            MsgBox(Err.Description & "  " & CStr(Err.Number), MsgBoxStyle.OkOnly, "Harborline Apps")
            Exit Sub
        End If

        ' BOF on a freshly opened recordset means it has no rows, so one seed record is written to
        ' give the tree at least one category.
        If rsest.BOF Then ''Data file (rsest) has been wiped out, recover or get them into a new file


            rsest.AddNew()

            rsest.Fields(0).Value = "1"
            rsest.Fields(3).Value = "Item1"
            rsest.Fields(8).Value = "1"
            rsest.Fields(9).Value = "Section/Catagory1"
            rsest.Update()
        End If

        intx = rsest.RecordCount

        TreeView1.ShowLines = True ''For display purpose only, so that tree appears in subnote fashion
        TreeView1.ShowRootLines = True
        ' The root node is captioned with datasrc and tagged "mdb". All category nodes go beneath
        ' it.
        nodedb1 = TreeView1.Nodes.Add(datasrc)


        nodedb1.Tag = "mdb"

        Dim rootIndex As Integer = nodedb1.Index
        rsest.MoveFirst()
        strb = rsest.Fields(8).Value
        ' Only consecutive records are grouped. For field 8 values 1,1,2,2,1 the nodes are section
        ' 1, section 2 and section 1 again, so the recordset must already be ordered by section
        ' number.
        Do While rsest.EOF = False
            stry = rsest.Fields(9).Value 'Itemtag
            strx = rsest.Fields(8).Value 'Nodetittle
            stra = strx & "_" & stry
            nodex1 = nodedb1.Nodes.Add(rsest.Fields(9).Value)
            ' This "category~Number_Name" tag is the form that get_node_key and open_category
            ' parse.
            nodex1.Tag = "category" & "~" & stra
            ' A placeholder child makes each category show an expand marker before its real
            ' children exist.
            nodea1 = nodex1.Nodes.Add("item")  '' Adding children to parent within treeview control Nodes.add
            rsest.MoveNext()
            Do While rsest.EOF = False
                If rsest.Fields(8).Value = strb Then
                    rsest.MoveNext()
                Else
                    strb = rsest.Fields(8).Value
                    Exit Do
                End If
            Loop
        Loop
        nodedb1.Expand()
    End Sub


    ''' <summary>
    ''' Scans from the right end of the tag until it reaches a "~" and stores everything after it in
    ''' node_key. For "category~2_Wiring", the "~" is found at inty = 9, when inta is also 9, so
    ''' node_key = Right(tag, 8) = "2_Wiring".
    ''' </summary>
    Sub get_node_key(ByVal nodetag As String) ''nodetag is node.tag of the selected node, a subnode always has the cat key as well. Pass the subnode here only

        stra = nodetag
        intx = Len(stra)
        inta = 1
        c = 1
        inty = 0
        strc = ""
        ' The tag must contain a "~". The loop has no other way to end.
        Do While c '' character string search backwards from the [~] part of the name until a [~] is neared
301:        inty = inty + 1
            strb = Strings.Right(stra, inty)
            strx = Strings.Left(strb, 1)
            If strx = "~" Then
                c = 0
                strc = Strings.Right(stra, inta - 1)
            End If
302:        inta = inta + 1
        Loop
        node_key = strc

    End Sub

    ''' <summary>
    ''' Splits the key "SecNum_SecName_SubNum_SubName", for example "2_Wiring_3_Boxes". The part
    ''' after the last "_" becomes subsectionName ("Boxes"), the segment before it subsectionNumber
    ''' ("3"), the text before the first "_" Section_Number ("2"), and the next segment section_Name
    ''' ("Wiring").
    ''' </summary>
    Sub disect_subcat_tag(ByVal subcat_tag As String)
        'this is a proc. that decodes or parses all the subtag info
        Dim intz As Integer

        get_node_key(subcat_tag) 'breaks off tag key of nodetag

        stra = node_key


        intx = Len(stra)
        inta = 1
        inty = 0
        intz = 0
        c = 1
        strc = ""
        Do While c '' characterized a delimiting var in this case = "_"
            intz = intz + 1
            strb = Strings.Right(stra, intz)
            strx = Strings.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Strings.Right(stra, inta - 1)
            End If
352:        inta = inta + 1
        Loop

        subsectionName = strc
        ' For "2_Wiring_3_Boxes" the "_" was found six characters from the end, leaving inta at 7,
        ' so Left(stra, 16 - 7 + 1) = "2_Wiring_3", with the last segment and its "_" removed.
        stra = Strings.Left(stra, intx - inta + 1)

        inty = 0
        c = 1
        b = 1
        Do While c
            inty = inty + 1
            strb = Strings.Right(stra, inty)
            strx = Strings.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Strings.Right(stra, b - 1)
            End If
303:        a = a + 1
            b = b + 1
        Loop

        subsectionNumber = strc ''sets the subsectionNumber 

        stra = node_key

        intx = Len(stra)
        c = 1
        inty = 0
        strc = ""
        Do While c
            inty = inty + 1
            strb = Strings.Left(stra, inty)
            strx = Strings.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else : strc = strc & strx
            End If
        Loop
        ' inty now holds the position of the first "_", so the next line keeps only the text after
        ' it.
        Section_Number = strc ''sets the file recordset(SectionNumber)

        strx = Strings.Right(stra, intx - inty)

        c = 1
        intz = 0
        str1 = ""
        Do While c
            intz = intz + 1
            strb = Strings.Left(strx, intz)
            str2 = Strings.Right(strb, 1)
            If str2 = "_" Then
                c = 0
            Else : str1 = str1 & str2
            End If
        Loop
        ' A section name that contains "_" is cut at its first underscore.
        section_Name = str1 ''sets the file recordset(SectionName) 

    End Sub

    ''' <summary>
    ''' Opens rsest on the items in one section and subsection, ordered by Tag and subtag. Both
    ''' numbers are parsed from the node tag.
    ''' </summary>
    Sub open_subcategory(ByVal node_tag As String) ''Opens with recordset id_arr(0)
        disect_subcat_tag(node_tag)
        ' Option Strict Off lets these strings convert to numbers implicitly. A non-numeric part
        ' raises a conversion error.
        intx = subsectionNumber
        inta = Section_Number

        ' The connection is opened only when it is closed (State 0) and is otherwise reused.
        If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)

301:    If rsest.State = 1 Then rsest.Close()

302:    rsest.Open("select * from [items] where [SectionNumber] = " & CStr(inta) & " and [subSectionNumber] = " & CStr(intx) & " Order By   Tag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

    End Sub


    ''' <summary>
    ''' Opens rsest on every item in one section, ordered by subsection and then tag. The section
    ''' number is the text in node_key before its first "_".
    ''' </summary>
    Sub open_category(ByVal node_tag As String)

        '' node_tag is a compound string of delimited values {node.tag of treeview1 selected Node}

        If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)

        If rsest.State = 1 Then rsest.Close()

        get_node_key(node_tag)
        str2 = node_key
        inta = 1
        inty = 1
        strx = ""
        intx = Len(str2)
        Do While inty
            stra = Strings.Left(str2, inta)
            strb = Strings.Right(stra, 1)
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
        ' CShort raises an error if the extracted section number is not numeric or does not fit in
        ' a Short.
        intx = CShort(strx)

        If rsest.State Then rsest.Close()

303:    rsest.Open("select * from items where SectionNumber = " & CStr(intx) & " Order By   SubSectionNumber, Tag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Forwards the context menu item to the button's handler, so both run the same code.
        Command1_Click(Command1, New System.EventArgs())
    End Sub

End Class
