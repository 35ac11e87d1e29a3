' A window for browsing a price list as a tree, showing one record's fields in read-only boxes,
' and adding a double-clicked part to the section open in EstSecForm. load_categorys builds one
' node per section from rsest. A click matches the node's Name against a key built from record
' fields and fills the boxes from the matching record. The tag parsers cut the text after "~" at
' "_" characters. All of these share module-level variables (rsest, nodex, datasrcstr, node_key,
' stra, strx and others), so each call overwrites the others' working values, and results such as
' node_key must be read straight after the call that sets them.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class TV2Sections
    Inherits System.Windows.Forms.Form
    Dim sourcenode As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' Its Click, and the mnuEstReturn and ReturnToSection menu items, all run Command1_Click to go
    ''' back to the section window.
    ''' </summary>
    Public WithEvents Command1 As System.Windows.Forms.Button

    Private Sub TreeView1_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Dim Node As System.Windows.Forms.TreeNode = eventArgs.Node
        sourcenode = TreeView1.GetNodeAt(X, Y)

        ' nodex is the node a later double-click will act on; TreeView1_DoubleClick reads it and
        ' then resets it to Nothing.
        nodeselected = Node
        nodex = Node
        ' Only a tag equal to "category" collapses the previously opened category, so that one
        ' stays expanded at a time; any other tag goes straight to the record lookup at label 2.
        If Node.Tag = "category" Then
            On Error GoTo 3
            If IsDBNull(prevnode.Text) Then
                prevnode.Text = Node.Text
            End If
            ' Clicking the same category again leaves it open; clicking a different one collapses
            ' the old one before label 1 records the new one.
            If prevnode.Text = Node.Text Then
            Else
                prevnode.Collapse()

            End If
        Else
            GoTo 2
        End If
1:
        ' Also reached from the error handler on error 91, which happens when prevnode is still
        ' Nothing on the first category click, so that node becomes the one to collapse next time.
        prevnode = Node
        nodex.Expand()
2:
        open_rsest()
        inta = rsest.Fields.Count
        ' One slot per field plus one spare; every loop below fills indexes 0 to Count - 1.
        ReDim datasrcstr(inta)
        str3 = nodex.Tag
        ' A subcategory node's Name is matched as fields 8_9_13_14, e.g. 2_Lighting_5_Fixtures;
        ' records with a null field 3 are skipped.
        If nodex.Tag = "subcategory" Then
            strx = nodex.Name
            stry = nodex.Text
            rsest.MoveFirst()
            Do Until rsest.EOF
                If IsDBNull(rsest.Fields(3).Value) Then
                Else
                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                    If strx = stra Then
                        For a = 0 To rsest.Fields.Count - 1
                            If IsDBNull(rsest.Fields(a).Value) Then
                                ' A null field is stored as 0, not left empty, so the text boxes
                                ' below show "0" for missing values.
                                datasrcstr(a) = 0
                            Else
                                datasrcstr(a) = rsest.Fields(a).Value
                            End If
                        Next a
                        cleartext()
                        Text1.Text = datasrcstr(8)
                        SectionName.Text = datasrcstr(9)

                        Text2.Text = datasrcstr(14)

                        TextBox1.Text = datasrcstr(17)
                        ' A null field 17 was stored as 0 above, so the box is blanked to show it
                        ' as absent.
                        If TextBox1.Text = "0" Then TextBox1.Text = ""

                        ' Each match path closes rsest itself before leaving, because Exit Sub
                        ' skips the close_rsest at the end.
                        close_rsest()
                        nodex.Expand()
                        TreeView1.SelectedNode = nodex
                        Exit Sub
                    End If
                End If
                rsest.MoveNext()
            Loop
        End If

        If nodex.Tag = "category" Then
            strx = nodex.Name
            stry = nodex.Text
            rsest.MoveFirst()
            Do Until rsest.EOF
                If IsDBNull(rsest.Fields(3).Value) Then
                Else
                    ' A category node's Name is matched as fields 8_9 only, e.g. section 2
                    ' "Lighting" gives "2_Lighting".
                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value
                    If strx = stra Then
                        For a = 0 To rsest.Fields.Count - 1
                            If IsDBNull(rsest.Fields(a).Value) Then
                                datasrcstr(a) = 0
                            Else
                                datasrcstr(a) = rsest.Fields(a).Value
                            End If
                        Next a
                        cleartext()
                        Text1.Text = datasrcstr(8)
                        SectionName.Text = datasrcstr(9)

                        close_rsest()
                        nodex.Expand()
                        TreeView1.SelectedNode = nodex
                        Exit Sub
                    End If
                End If
                rsest.MoveNext()
            Loop
        End If
        If nodex.Tag = "part" Then
            strx = nodex.Name
            stry = nodex.Text
            rsest.MoveFirst()
            Do Until rsest.EOF
                If IsDBNull(rsest.Fields(3).Value) Then
                Else
                    ' A null field in the part key becomes a lone "_" between separators, e.g.
                    ' "Lighting" then null then "Box" gives "Lighting___Box", so every key keeps
                    ' the same number of parts.
                    If Not IsDBNull(rsest.Fields(13).Value) Then
                        strc = CStr(rsest.Fields(13).Value)
                    Else
                        strc = "_"
                    End If
                    If Not IsDBNull(rsest.Fields(14).Value) Then
                        strd = CStr(rsest.Fields(14).Value)
                    Else
                        strd = "_"
                    End If
                    If Not IsDBNull(rsest.Fields(15).Value) Then
                        str2 = CStr(rsest.Fields(15).Value)
                    Else
                        str2 = "_"
                    End If
                    ' Only field 16 is tested; when it has a value, fields 17 and 18 are read as
                    ' they are.
                    If Not IsDBNull(rsest.Fields(16).Value) Then
                        stre = rsest.Fields(16).Value
                        strg = rsest.Fields(17).Value
                        strf = rsest.Fields(18).Value
                    Else
                        stre = "_"
                        strg = "_"
                        strf = "_"
                    End If
                    ' The part key order is 8, 0, 3, 9, 13, 14, 15, 16, 17, 18, which differs from
                    ' field order, so the node Name has to be built in exactly this sequence.
                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value _
                    & "_" & rsest.Fields(3).Value & "_" & rsest.Fields(9).Value _
                    & "_" & strc & "_" & strd & "_" & str2 & "_" & stre _
                    & "_" & strg & "_" & strf
                    If strx = stra Then
                        For a = 0 To rsest.Fields.Count - 1
                            If IsDBNull(rsest.Fields(a).Value) Then
                                datasrcstr(a) = 0
                            Else
                                datasrcstr(a) = rsest.Fields(a).Value
                            End If
                        Next a
                        txtMfr(1).Text = datasrcstr(1)

                        txtCatalogno(1).Text = datasrcstr(2)

                        txtDescription(1).Text = datasrcstr(3)

                        txtUnit(1).Text = datasrcstr(4)
                        txtMatcost(1).Text = datasrcstr(5)

                        txtLabrate(1).Text = datasrcstr(6)

                        txtTax(1).Text = datasrcstr(7)
                        Text1.Text = datasrcstr(8)
                        SectionName.Text = datasrcstr(9)
                        txtmarkup(1).Text = datasrcstr(12)

                        Text2.Text = datasrcstr(14)

                        TextBox1.Text = datasrcstr(17)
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

        ' Reached when no record matched or the tag is none of the three kinds; the node is still
        ' expanded and selected.
        nodex.Expand()
        TreeView1.SelectedNode = nodex

        close_rsest()
4:
        Exit Sub

3:
        ' Error 91 returns to label 1, error 35601 carries on at the next statement, and any other
        ' error is shown and leaves through label 4.
        Select Case Err.Number
            Case 91

                GoTo 1
            Case 35601
                Resume Next
            Case Else

        End Select
        MsgBox(Err.Description & "  " & CStr(Err.Number), , "Example Vendor Ltd")
        Resume 4
    End Sub


    Public Sub load_categorys()
        TreeView1.Nodes.Clear()
        TreeView1.HotTracking = True
        Dim a As Integer
        stra = app_path
        ' Errors are ignored for the whole method. Only the connection open result is checked, and
        ' a failure there ends the program; a data source that fails to open is shown and ends the load.
        On Error Resume Next

        ' The defaults database sits in the program folder; its connection is used only to read
        ' the tree font.
        openstring = "data Source=" & app_path & "sosdft.mdb"

        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open((dftprovstring) & (openstring), "", "")
        ' This code ends the whole program, not just the load, because nothing can be shown
        ' without the installed files.
        If Err.Number = -2147467259 Then
            MsgBox("Unable To Find Installed Files!")
            Err.Clear()
            End
        End If
        ' The first fonts row gives the tree's font name (field 0) and size (field 1).
        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        stra = dftrs.Fields(0).Value
        X = dftrs.Fields(1).Value
        TreeView1.Font = VB6.FontChangeName(TreeView1.Font, stra)
        TreeView1.Font = VB6.FontChangeSize(TreeView1.Font, X)
        dftrs.Close()
        dftdbconn.Close()
        ' All detail boxes are display-only; they are filled by TreeView1_NodeClick and never
        ' edited here.
        Text1.Enabled = False
        SectionName.Enabled = False
        TextBox1.Enabled = False
        Text2.Enabled = False
        txtDescription(1).Enabled = False
        txtUnit(1).Enabled = False
        txtMatcost(1).Enabled = False
        txtLabrate(1).Enabled = False
        txtTax(1).Enabled = False
        txtmarkup(1).Enabled = False
        txtMfr(1).Enabled = False
        txtCatalogno(1).Enabled = False
        cleartext()
        Err.Clear()
        open_rsest_2()
        ' Err was cleared just before, so a non-zero number here comes from open_rsest_2 alone.
        If Err.Number <> 0 Then
            MsgBox(Err.Description & "  " & CStr(Err.Number), , "Example Vendor Ltd")
            Exit Sub
        End If
        ' An empty list gets one seed section with one item, so the tree always has at least one
        ' category.
        If (rsest.BOF) Then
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
        ' A single root node (tag "mdb") holds every category node.
        nodedb1 = TreeView1.Nodes.Add(datasrc)
        nodedb1.Tag = "mdb"

        a = nodedb1.Index
        rsest.MoveFirst()
        strb = rsest.Fields(8).Value
        ' Categories are built from runs of consecutive records sharing field 8: values
        ' 1,1,2,2,2,3 give three nodes, while a value that comes back after a different one would
        ' get a second node.
        Do Until rsest.EOF
            stry = rsest.Fields(9).Value

            strx = rsest.Fields(8).Value
            stra = strx & "_" & stry
            nodex1 = nodedb1.Nodes.Add(rsest.Fields(9).Value)
            ' The tag carries the key after "~", e.g. "category~2_Lighting"; get_node_key recovers
            ' "2_Lighting".
            nodex1.Tag = "category" & "~" & stra

            ' A placeholder child gives the category an expand sign before its items are loaded.
            nodea1 = nodex1.Nodes.Add("item")

            rsest.MoveNext()
            ' Skips the rest of the current run; on the first new field 8 value it updates strb
            ' and leaves the current record for the outer loop.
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
    End Sub

    Public Sub get_node_key(ByVal nodetag As String)
        stra = nodetag
        intx = Len(stra)
        inta = 1
        c = 1
        inty = 0
        strc = ""
        ' Walks from the right end one character at a time; strx is the character inty places from
        ' the end. The tag must contain "~", because the loop only stops on one.
        Do Until c = 0
            inty = inty + 1
            strb = Strings.Right(stra, inty)
            strx = Strings.Left(strb, 1)
            If strx = "~" Then
                c = 0
                ' inta equals inty here, so this keeps everything after the last "~", e.g.
                ' "category~2_Lighting" gives "2_Lighting".
                strc = Strings.Right(stra, inta - 1)
            End If
            inta = inta + 1
        Loop

        node_key = strc
    End Sub
    Public Sub disect_subcat_tag(ByVal subcat_tag As String)
        Dim d As Integer
        get_node_key(subcat_tag)
        stra = node_key
        intx = Len(stra)
        inta = 1
        inty = 0
        d = 0
        c = 1
        strc = ""
        ' Finds the last "_" from the right; the text after it is the subsection name.
        Do Until c = 0
            d = d + 1
            strb = Strings.Right(stra, d)
            strx = Strings.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Strings.Right(stra, inta - 1)
            End If
            inta = inta + 1
        Loop

        subsectionName = strc
        ' inta is now one past the count of characters taken from the right, so this drops the
        ' last "_" and the name after it.
        stra = Strings.Left(stra, intx - inta + 1)
        inty = 0
        c = 1
        b = 1
        ' The next "_" from the right in what remains marks off the subsection number.
        Do Until c = 0
            inty = inty + 1
            strb = Strings.Right(stra, inty)
            strx = Strings.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Strings.Right(stra, b - 1)
            End If

            a = a + 1
            b = b + 1
        Loop
        subsectionNumber = strc
        stra = node_key
        intx = Len(stra)
        c = 1
        inty = 0
        strc = ""
        ' From the left, collects characters up to the first "_" as the section number; for
        ' "2_Lighting_5_Fixtures" the four results are 2, Lighting, 5 and Fixtures. A section or
        ' subsection name containing "_" moves the cut points.
        Do Until c = 0
            inty = inty + 1
            strb = Strings.Left(stra, inty)
            strx = Strings.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop
        Section_Number = strc
        ' inty is the position of the first "_", so strx is the key after it, from which the
        ' section name is read up to the next "_".
        strx = Strings.Right(stra, intx - inty)

        c = 1
        d = 0
        str1 = ""
        Do Until c = 0
            d = d + 1
            strb = Strings.Left(strx, d)
            str2 = Strings.Right(strb, 1)
            If str2 = "_" Then
                c = 0

            Else
                str1 = str1 & str2
            End If
        Loop
        section_Name = str1

    End Sub
    Public Sub open_category(ByVal node_tag As String)

        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            dbestconn.Open((dftprovstring) & ("Data Source=") & (datapath), "", "")
        End If
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
            rsest.Close()
        End If
        get_node_key(node_tag)
        str2 = node_key
        inta = 1
        inty = 1

        strx = ""
        intx = Len(str2)

        ' Collects characters from the left of the key until the first "_", e.g. "2_Lighting"
        ' gives "2".
        Do Until inty = 0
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
        intx = strx   ' Section Number 
        If rsest.State <> ADODB.ObjectStateEnum.adStateClosed Then rsest.Close()
        ' The section number goes into the query unquoted, so the text before the first "_" must
        ' be numeric.
        rsest.Open("select * from items where SectionNumber = " _
                    & CStr(intx) & " Order By   SubSectionNumber, Tag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)


    End Sub

    Private Sub ReturnToSectionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReturnToSectionToolStripMenuItem.Click

        Command1_Click(Command1, New System.EventArgs)
    End Sub
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click, mnuEstReturn.Click
        Me.Visible = False
        ' The section grid's selected row is made current and scrolled to the top, so the user
        ' returns to the line they were on.
        currow = EstSecForm.MSHFlexGrid2.RowSel
        EstSecForm.MSHFlexGrid2.Row = currow
        EstSecForm.MSHFlexGrid2.TopRow = currow
        EstSecForm.MSHFlexGrid2.Focus()
        EstSecForm.MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
        EstSecForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Shows the tree of the price list in use (the section's, set by EstSecForm), an old
    ''' 16-column one brought up to date first. No category of this tree is open yet (prevnode1 may
    ''' still hold one of a closed picker's tree).
    ''' </summary>
    Private Sub TV2Sections_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        prevnode1 = Nothing
        datasource_update()
        load_categorys()
    End Sub

    ''' <summary>
    ''' Double-clicking a part adds it to the section, as TV2EstAssembly does for an assembly in the
    ''' estimate: a SectionDetail line of SecDetailId (price with the item's markup, no quantity yet)
    ''' and its row at the end of the section window's grid.
    ''' </summary>
    Private Sub TreeView1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TreeView1.DoubleClick
        ' Only a node set by an earlier click is used; it is cleared at the end, so a repeated
        ' double-click without a new click adds nothing.
        If nodex Is Nothing Then Exit Sub
        get_node_key(nodex.Tag)
        ' Only part nodes add a line; category and section nodes are ignored.
        If Strings.Left(nodex.Tag, 4) <> "part" Then Exit Sub
        open_rsest()
        Do Until rsest.EOF
            If Not IsDBNull(rsest.Fields(3).Value) Then
                get_string()
                ' get_string leaves in str1 the key of the current record, which is compared with
                ' the key after "~" in the node's tag.
                If str1 = node_key Then Exit Do
            End If
            rsest.MoveNext()
        Loop
        ' No matching record means nothing is added to the section.
        If rsest.EOF Then
            close_rsest()
            Exit Sub
        End If
        ReDim datasrcstr(rsest.Fields.Count)
        For a = 0 To rsest.Fields.Count - 1
            ' Nulls become 0 so the price sum below works on records with a missing cost or
            ' markup.
            If IsDBNull(rsest.Fields(a).Value) Then datasrcstr(a) = 0 Else datasrcstr(a) = rsest.Fields(a).Value
        Next
        close_rsest()
        crow = EstSecForm.MSHFlexGrid2.Rows
        EstSecForm.open_lines("SectionDetail", SecDetailId)
        edrs.AddNew()
        edrs.Fields(0).Value = crow - 1
        edrs.Fields(1).Value = datasrcstr(1)
        edrs.Fields(2).Value = datasrcstr(2)
        edrs.Fields(4).Value = datasrcstr(3)
        edrs.Fields(5).Value = datasrcstr(4)
        ' Material cost plus its markup percentage: cost 10 with markup 20 gives 10 + 10 * 0.2 =
        ' 12.
        edrs.Fields(6).Value = datasrcstr(5) + datasrcstr(5) * (datasrcstr(12) / 100)
        edrs.Fields(7).Value = datasrcstr(6)
        edrs.Fields(8).Value = datasrcstr(7)
        edrs.Fields(12).Value = datasrcstr(8)
        edrs.Fields(13).Value = datasrcstr(9)
        edrs.Fields(14).Value = datasrcstr(10)
        ' The markup percentage is kept as well as the marked-up price.
        edrs.Fields(16).Value = datasrcstr(12)
        edrs.Fields(17).Value = SecDetailId
        edrs.Update()
        EstSecForm.MSHFlexGrid2.AddItem(CStr(crow - 1))
        ' Grid columns 2 to 6 take record fields 4 to 8, so the grid must be filled before
        ' close_EstimateDetail runs.
        For a = 2 To 6
            EstSecForm.MSHFlexGrid2.set_TextMatrix(crow, a, edrs.Fields(a + 2).Value)
        Next
        close_EstimateDetail()
        nodex = Nothing
    End Sub
End Class
