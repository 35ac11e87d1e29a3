' Shows a tree of sections built from an items recordset and fills read-only text boxes with the
' record that matches whichever node is clicked. load_categorys must run first: it applies the
' font stored in sosdft.mdb, adds a root node plus one node per section, and tags each section
' node "category~<field 8>_<field 9>". The click handler matches a node to a record by rebuilding
' a key from record fields and comparing it with the node's Name, for nodes tagged subcategory or
' part, or with the text after "~" in its tag, for category nodes. The helpers pass results
' through shared form-level variables (node_key, Section_Number, subsectionNumber, strx and
' others), so each one's output must be read before another helper overwrites it. Command1_Click
' hides the form and hands focus back to the grid on AsemblyEditForm.
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class TV2Assembly2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clicks are handled by Command1_Click, which the menu item mnuEstReturn shares.
    ''' </summary>
    Public WithEvents Command1 As System.Windows.Forms.Button

    ''' <summary>
    ''' Set on each node click from the tree position held in the shared X and Y values.
    ''' </summary>
    Dim sourcenode As TreeNode

    ''' <summary>
    ''' Fills the detail boxes for the clicked node: it opens rsest, scans it for the first row
    ''' whose rebuilt key equals the node's key, copies every field into datasrcstr, shows the
    ''' relevant ones, then closes rsest, expands and selects the node.
    ''' </summary>
    Private Sub TreeView1_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Dim Node As TreeNode = eventArgs.Node
        sourcenode = TreeView1.GetNodeAt(X, Y)

        nodeselected = Node
        nodex = Node

        ' Only one section stays expanded: when a different category is clicked, the previously
        ' clicked one is collapsed.
        If Microsoft.VisualBasic.Left(Node.Tag, 8) = "category" Then

            ' The handler is installed only in this branch, but once set it stays active for the
            ' rest of the procedure.
            On Error GoTo custom1Error
            ' On the first category click prevnode is Nothing, so this raises error 91 and the
            ' handler resumes at custom2, which stores the node.
            If IsDBNull(prevnode.Text) Then
                prevnode.Text = Node.Text
            End If
            If prevnode.Text <> Node.Text Then
                prevnode.Collapse()
            End If

        Else
            ' Nodes that are not categories skip the prevnode bookkeeping and go straight to the
            ' record lookup.
            GoTo custom1
        End If
custom2:
        prevnode = Node
        nodex.Expand()
custom1:
        open_rsest()

        ' READ MDB AND GET FIELDCOUNT


        inta = rsest.Fields.Count


        ' ReDim with the field count gives indices 0 to inta, one slot more than there are fields.
        ReDim datasrcstr(inta)
        str3 = nodex.Tag

        ' Subcategory key is fields 8_9_13_14, for example section 3 "Lighting", subsection 2
        ' "Fixtures" gives "3_Lighting_2_Fixtures".
        If nodex.Tag = "subcategory" Then
            strx = nodex.Name
            stry = nodex.Text

            rsest.MoveFirst()
            Do Until rsest.EOF
                ' Rows whose field 3 is Null are skipped in all three searches.
                If IsDBNull(rsest.Fields.Item(3).Value) Then
                Else
                    stra = rsest.Fields.Item(8).Value & "_" & rsest.Fields.Item(9).Value & "_" & rsest.Fields.Item(13).Value & "_" & rsest.Fields.Item(14).Value


                    If strx = stra Then

                        For a = 0 To rsest.Fields.Count - 1
                            If IsDBNull(rsest.Fields.Item(a).Value) Then
                                ' Null fields are stored as 0, so the boxes show 0 for them.
                                datasrcstr(a) = 0
                            Else
                                datasrcstr(a) = rsest.Fields.Item(a).Value
                            End If
                        Next
                        cleartext()

                        Text1.Text = datasrcstr(8)
                        SectionName.Text = datasrcstr(9)

                        Text2.Text = datasrcstr(14)

                        ' rsest is closed before each early Exit Sub, because the normal closing
                        ' step at the end is skipped.
                        close_rsest()


                        nodex.Expand()

                        TreeView1.SelectedNode = nodex
                        Exit Sub
                    End If
                End If
                rsest.MoveNext()
            Loop

        End If

        ' Category key is fields 8_9, compared with the tag text after "~", so a click shows the
        ' first row of that section.
        If Microsoft.VisualBasic.Left(nodex.Tag, 8) = "category" Then
            ' get_node_key overwrites strx, so strx must be assigned from node_key after the call.
            get_node_key(nodex.Tag)
            strx = node_key
            stry = nodex.Text


            rsest.MoveFirst()
            Do Until rsest.EOF
                If IsDBNull(rsest.Fields.Item(3).Value) Then
                Else

                    stra = rsest.Fields.Item(8).Value & "_" & rsest.Fields.Item(9).Value


                    If strx = stra Then

                        For a = 0 To rsest.Fields.Count - 1
                            If IsDBNull(rsest.Fields.Item(a).Value) Then
                                datasrcstr(a) = 0
                            Else
                                datasrcstr(a) = rsest.Fields.Item(a).Value
                            End If
                        Next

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

        ' A part's key joins fields 8, 0, 3, 9 and 13 to 18 with "_"; a Null in fields 13 to 16
        ' becomes "_", giving two adjacent underscores, such as "3_7_Lamp_Lighting__ ...".
        If nodex.Tag = "part" Then
            strx = nodex.Name
            stry = nodex.Text
            rsest.MoveFirst()
            Do Until rsest.EOF

                If IsDBNull(rsest.Fields.Item(3).Value) Then
                Else
                    If Not IsDBNull(rsest.Fields.Item(13).Value) Then
                        strc = rsest.Fields.Item(13).Value
                    Else
                        strc = "_"
                    End If
                    If Not IsDBNull(rsest.Fields.Item(14).Value) Then
                        strd = rsest.Fields.Item(14).Value
                    Else
                        strd = "_"
                    End If
                    If Not IsDBNull(rsest.Fields.Item(15).Value) Then
                        str2 = rsest.Fields.Item(15).Value
                    Else
                        str2 = "_"
                    End If
                    ' Field 16 decides for fields 17 and 18 as well: all three are read, or all
                    ' three become "_".
                    If Not IsDBNull(rsest.Fields.Item(16).Value) Then
                        stre = rsest.Fields.Item(16).Value
                        strg = rsest.Fields.Item(17).Value
                        strf = rsest.Fields.Item(18).Value
                    Else
                        stre = "_"
                        strg = "_"
                        strf = "_"
                    End If
                    stra = rsest.Fields.Item(8).Value & "_" & rsest.Fields.Item(0).Value & "_" & rsest.Fields.Item(3).Value & "_" & rsest.Fields.Item(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf


                    If strx = stra Then

                        For a = 0 To rsest.Fields.Count - 1
                            If IsDBNull(rsest.Fields.Item(a).Value) Then
                                datasrcstr(a) = 0
                            Else
                                datasrcstr(a) = rsest.Fields.Item(a).Value
                            End If
                        Next


                        ' Only index 1 of each control array is filled.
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


                        close_rsest()
                        nodex.Expand()

                        TreeView1.SelectedNode = nodex
                        Exit Sub
                    End If
                End If

                rsest.MoveNext()
            Loop

        End If

        ' If no row matches, the node is still expanded and selected, and the boxes keep their
        ' previous text.
        nodex.Expand()

        TreeView1.SelectedNode = nodex
        close_rsest()
custom3:
        Exit Sub
custom1Error:
        ' Error 91 resumes at custom2, 35601 resumes at the next statement, and any other error is
        ' shown and ends the handler through custom3.
        Select Case Err.Number
            Case 91
                Resume custom2
            Case 35601
                Resume Next
            Case Else
        End Select

        MsgBox(Err.Description & "  " & Err.Number, , "ZalveNex")
        Resume custom3

    End Sub


    ''' <summary>
    ''' Rebuilds the whole tree: it applies the saved font, disables the detail boxes, loads rsest
    ''' and adds one node per section under a root node.
    ''' </summary>
    Sub load_categorys()

        TreeView1.Nodes.Clear()
        TreeView1.HotTracking = True


        stra = app_path


        ' OPEN FONTS DATABASE
        On Error Resume Next

        openstring = "data Source=" & app_path & "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"

        ' With Resume Next in effect for the rest of the routine, this error code is the only one
        ' that stops it, and End terminates the whole application.
        dftdbconn.Open(dftprovstring & openstring)

        If Err.Number = -2147467259 Then
            MsgBox("Unable To Find Installed Files!" & vbCrLf & vbCrLf & "Please Reinstall ZalveNex" & vbCrLf & vbCrLf & "Be Sure To Install To The Default Directory")
            Err.Clear()
            End
        End If


        ' Only the first row of [fonts] is read: field 0 is the font name and field 1 the size.
        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

        stra = dftrs.Fields(0).Value
        X = dftrs.Fields(1).Value

        TreeView1.Font = VB6.FontChangeName(TreeView1.Font, stra)
        TreeView1.Font = VB6.FontChangeSize(TreeView1.Font, X)
        dftrs.Close()

        dftdbconn.Close()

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

        cleartext()


        Err.Clear()
        open_rsest_2()
        ' Err was cleared just before, so only a failure inside open_rsest_2 is reported here.
        If Err.Number <> 0 Then
            MsgBox(Err.Description & "  " & CStr(Err.Number), , "ZalveNex")
            Exit Sub
        End If

        ' BOF on a freshly opened recordset means it is empty, so one seed row is added and the
        ' tree always gets at least one section.
        If rsest.BOF Then
            rsest.AddNew()
            rsest.Fields.Item(0).Value = "1"
            rsest.Fields.Item(3).Value = "Item1"
            rsest.Fields.Item(8).Value = "1"
            rsest.Fields.Item(9).Value = "Section/Catagory1"
            rsest.Update()
        End If

        intx = rsest.RecordCount

        TreeView1.ShowLines = True
        TreeView1.ShowRootLines = True

        nodedb1 = TreeView1.Nodes.Add(datasrc)
        nodedb1.Tag = "mdb"
        Dim intxz As Integer
        intxz = nodedb1.Index


        rsest.MoveFirst()
        strb = rsest.Fields.Item(8).Value
        ' Consecutive rows with the same field 8 form one section; for field 8 values 1, 1, 2 two
        ' nodes are added, tagged "category~1_…" and "category~2_…". A value that appears again
        ' later after a different one adds a second node.
        Do Until rsest.EOF

            stry = rsest.Fields.Item(9).Value
            strx = rsest.Fields.Item(8).Value
            stra = strx & "_" & stry

            ' THESE STATEMENTS ARE SPECIFICNESS THE TEXT AND KEY

            nodex1 = nodedb1.Nodes.Add(rsest.Fields.Item(9).Value)
            nodex1.Tag = "category" & "~" & stra


            ' Placeholder child, so each section node shows an expand mark before its contents are
            ' loaded.
            nodea1 = nodex1.Nodes.Add("item")

            rsest.MoveNext()

            ' Skips the remaining rows of the current section and stops at the first row of the
            ' next one.
            Do Until rsest.EOF
                If rsest.Fields.Item(8).Value = strb Then
                    rsest.MoveNext()
                Else
                    strb = rsest.Fields.Item(8).Value
                    GoTo nextcategory
                End If

            Loop
' Jumping to this label runs the outer Loop, which re-checks EOF and starts the next section at
' the current row.
nextcategory: Loop


        nodedb1.Expand()


    End Sub

    ''' <summary>
    ''' Puts into node_key the text after the last "~" in nodetag: "category~3_Lighting" gives
    ''' "3_Lighting". It scans longer and longer suffixes, so the loop ends only when a "~" is
    ''' found.
    ''' </summary>
    Sub get_node_key(ByVal nodetag As String)

        stra = nodetag
        intx = Len(stra)
        inta = 1
        c = 1
        inty = 0
        strc = ""

        Do While c <> 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = Microsoft.VisualBasic.Left(strb, 1)
            If strx = "~" Then
                c = 0
                ' inta has moved in step with inty, so this takes the inty − 1 characters after
                ' the "~".
                strc = Microsoft.VisualBasic.Right(stra, inta - 1)
            End If
            inta = inta + 1
        Loop

        node_key = strc

    End Sub

    ''' <summary>
    ''' Splits a key such as "3_Lighting_2_Fixtures" into Section_Number 3, section_Name "Lighting",
    ''' subsectionNumber 2 and subsectionName "Fixtures". The subsection name is taken after the
    ''' last "_" and the section name between the first and second "_".
    ''' </summary>
    Sub disect_subcat_tag(ByVal subcat_tag As String)
        Dim int2 As Integer


        get_node_key(subcat_tag)

        stra = node_key
        intx = Len(stra)
        inta = 1
        inty = 0
        int2 = 0
        c = 1
        strc = ""
        Do While c <> 0
            int2 = int2 + 1
            strb = Microsoft.VisualBasic.Right(stra, int2)
            strx = Microsoft.VisualBasic.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, inta - 1)
            End If
            inta = inta + 1
        Loop
        subsectionName = strc

        ' Removes the subsection name and its "_": 21 − 10 + 1 = 12 characters leaves
        ' "3_Lighting_2".
        stra = Microsoft.VisualBasic.Left(stra, intx - inta + 1)

        inty = 0
        c = 1
        b = 1
        Do While c <> 0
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
        ' CShort raises an error if the text after the last remaining "_" is not numeric.
        subsectionNumber = CShort(strc)
        stra = node_key
        intx = Len(stra)
        c = 1
        inty = 0
        strc = ""
        ' Scans forward from the start to the first "_" to get the section number.
        Do While c <> 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Left(stra, inty)
            strx = Microsoft.VisualBasic.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop
        Section_Number = CShort(strc)


        ' inty now points at the first "_", so this keeps everything after it,
        ' "Lighting_2_Fixtures", and the loop below stops at the next "_".
        strx = Microsoft.VisualBasic.Right(stra, intx - inty)
        c = 1
        int2 = 0
        str1 = ""

        Do While c <> 0
            int2 = int2 + 1
            strb = Microsoft.VisualBasic.Left(strx, int2)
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
    ''' Reopens rsest on the items of a single subsection, with the two numbers parsed from the node
    ''' tag.
    ''' </summary>
    Sub open_subcategory(ByVal node_tag As String)

        disect_subcat_tag(node_tag)

        intx = subsectionNumber
        inta = Section_Number


        ' State 0 means closed and 1 means open, so the connection is opened only once and rsest
        ' is reopened on each call.
        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If

        If rsest.State = 1 Then
            rsest.Close()
        End If

        rsest.Open("select * from [items] where [SectionNumber] = " & inta & " and [subSectionNumber] = " & intx & " Order By   Tag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

    End Sub

    ''' <summary>
    ''' Reopens rsest on all items of one section; the section number is the text before the first
    ''' "_" in the tag's key, "3" for "category~3_Lighting".
    ''' </summary>
    Sub open_category(ByVal node_tag As String)

        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If

        If rsest.State = 1 Then
            rsest.Close()
        End If

        get_node_key(node_tag)

        str2 = node_key

        inta = 1
        inty = 1
        strx = ""
        intx = Len(str2)

        Do While inty <> 0
            stra = Microsoft.VisualBasic.Left(str2, inta)
            strb = Microsoft.VisualBasic.Right(stra, 1)
            If strb = "_" Then
                inty = 0
            Else
                strx = strx & strb
                inta = inta + 1
            End If
            ' Stops the scan when the position reaches the end of the key.
            If inta = intx Then
                strx = strx & strb
                inty = 0
            End If
        Loop



        intx = CShort(strx)

        If rsest.State <> 0 Then
            rsest.Close()
        End If

        ' Rows come back grouped by subsection, then Tag and subtag.
        rsest.Open("select * from items where SectionNumber = " & intx & " Order By   SubSectionNumber, Tag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Command1_Click(Command1, New System.EventArgs())

    End Sub
    ''' <summary>
    ''' Hides the form without closing it and returns to AsemblyEditForm, highlighting the grid row
    ''' that was selected there.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click, mnuEstReturn.Click

        Me.Visible = False
        ' Row is set to RowSel and then scrolled to the top, so the highlight colour goes on that
        ' row's current cell.
        currow = AsemblyEditForm.MSHFlexGrid2.RowSel
        AsemblyEditForm.MSHFlexGrid2.Row = currow
        AsemblyEditForm.MSHFlexGrid2.TopRow = currow
        AsemblyEditForm.MSHFlexGrid2.Focus()
        AsemblyEditForm.MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
        AsemblyEditForm.BringToFront()
    End Sub
End Class
