Option Strict Off
Option Explicit On
Imports ADODB
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class TV2EstAssembly
	Inherits System.Windows.Forms.Form
    Dim sourcenode As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' Shows the database row behind a clicked node. Category, subcategory and part nodes are
    ''' matched against a key built from that row's fields. The first matching row fills the detail
    ''' boxes.
    ''' </summary>
    Private Sub TreeView1_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Dim Node As System.Windows.Forms.TreeNode
        With eventArgs
            Node = .Node
        End With
        sourcenode = TreeView1.GetNodeAt(X, Y)
        nodeselected = Node
        nodex = Node
        If Node.Tag = "category" Then
            On Error GoTo Error_handler
            ' If no category was clicked before, prevnode is unset and reading its Text raises
            ' error 91. The handler then jumps to SetPrevNode to record this node.
            If IsDBNull(prevnode.Text) Then
                prevnode.Text = Node.Text
            End If
            ' Collapses the previously opened category when a different one is clicked, so one
            ' category stays expanded.
            If prevnode.Text <> Node.Text Then
                prevnode.Collapse()
            End If
        Else
            ' Non-category clicks leave prevnode unchanged, so only categories take part in the
            ' collapse logic.
            GoTo skipsetprev
        End If
' Reached by falling through from the category branch or from the error 91 handler.
SetPrevNode: 
        prevnode = Node
        nodex.Expand()
skipsetprev: 

        open_rsest()
        inta = rsest.Fields.Count
        ' ReDim gives indexes 0 to Count, one more than the field loop below fills.
        ReDim datasrcstr(inta)

        str3 = nodex.Tag

        If nodex.Tag = "subcategory" Then
            strx = nodex.Name
            stry = nodex.Text
            rsest.MoveFirst()
            Do Until rsest.EOF
                ' Rows with a null field 3 are never matched, whatever the node kind.
                If IsDBNull(rsest.Fields.Item(3).Value) Then
                    GoTo nextrsestrec_subcategory
                Else
                    ' The subcategory key is fields 8_9_13_14, e.g. 3, Electrical, 2, Wiring gives
                    ' "3_Electrical_2_Wiring". It must equal the node Name exactly.
                    stra = rsest.Fields.Item(8).Value & "_" & rsest.Fields.Item(9).Value & "_" & rsest.Fields.Item(13).Value & "_" & rsest.Fields.Item(14).Value
                    If strx = stra Then
                        For a = 0 To rsest.Fields.Count - 1
                            ' Null fields are stored as 0, so an empty field shows as "0" unless
                            ' it is blanked afterwards.
                            If IsDBNull(rsest.Fields.Item(a).Value) Then
                                datasrcstr(a) = 0
                            Else
                                datasrcstr(a) = rsest.Fields.Item(a).Value
                            End If
                        Next a
                        cleartext()

                        Me.Text1.Text = datasrcstr(8)
                        Me.SectionName.Text = datasrcstr(9)
                        Me.Text2.Text = datasrcstr(14)
                        Me.TextBox1.Text = datasrcstr(17)
                        ' Field 17 was null or 0; show it as empty rather than "0".
                        If Me.TextBox1.Text = "0" Then
                            Me.TextBox1.Text = ""
                        End If
                        ' Each matching branch closes rsest before leaving, and only the first
                        ' matching row is used.
                        close_rsest()
                        nodex.Expand()
                        Me.TreeView1.SelectedNode = nodex
                        Exit Sub
                    End If

                End If
nextrsestrec_subcategory: 
                rsest.MoveNext()
            Loop 
        End If
        If nodex.Tag = "category" Then
            strx = nodex.Name
            stry = nodex.Text
            rsest.MoveFirst()
            Do Until rsest.EOF
                If IsDBNull(rsest.Fields.Item(3).Value) Then
                    GoTo nextrsestrec
                Else
                    stra = rsest.Fields.Item(8).Value & "_" & rsest.Fields.Item(9).Value
                    If strx = stra Then
                        For a = 0 To rsest.Fields.Count - 1
                            If IsDBNull(rsest.Fields.Item(a).Value) Then
                                datasrcstr(a) = 0
                            Else
                                datasrcstr(a) = rsest.Fields.Item(a).Value
                            End If
                        Next a
                        cleartext()

                        Me.Text1.Text = datasrcstr(8)
                        Me.SectionName.Text = datasrcstr(9)
                        Me.TextBox1.Text = datasrcstr(17)
                        If Me.TextBox1.Text = "0" Then
                            Me.TextBox1.Text = ""
                        End If
                        close_rsest()
                        nodex.Expand()
                        Me.TreeView1.SelectedNode = nodex
                        Exit Sub
                    End If

                End If
nextrsestrec: 
                rsest.MoveNext()
            Loop 
        End If
        If nodex.Tag = "part" Then

            strx = nodex.Name
            stry = nodex.Text
            rsest.MoveFirst()
            Do Until rsest.EOF
                If IsDBNull(rsest.Fields.Item(3).Value) Then
                    GoTo nextrsestrec_part
                Else
                    ' In the part key, a null field 13, 14 or 15 becomes "_", which leaves two
                    ' underscores next to each other in the key.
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
                    ' Fields 17 and 18 are replaced with "_" only when field 16 is null.
                    If Not IsDBNull(rsest.Fields.Item(16).Value) Then
                        stre = rsest.Fields.Item(16).Value
                        strg = rsest.Fields.Item(17).Value
                        strf = rsest.Fields.Item(18).Value
                    Else
                        stre = "_"
                        strg = "_"
                        strf = "_"

                    End If

                    ' The part key joins fields 8, 0, 3, 9, 13, 14, 15, 16, 17 and 18 with "_".
                    ' With fields 13 to 18 all null it ends in twelve underscores. The node Name
                    ' must be built the same way to match.
                    stra = rsest.Fields.Item(8).Value & "_" & rsest.Fields.Item(0).Value & "_" & rsest.Fields.Item(3).Value & "_" & rsest.Fields.Item(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf

                    If strx = stra Then
                        For a = 0 To rsest.Fields.Count - 1
                            If IsDBNull(rsest.Fields.Item(a).Value) Then
                                datasrcstr(a) = 0
                            Else
                                datasrcstr(a) = rsest.Fields.Item(a).Value
                            End If
                        Next a
                        ' Only element 1 of each text box array is used on this form.
                        txtMfr.Item(1).Text = datasrcstr(1)
                        txtCatalogno.Item(1).Text = datasrcstr(2)
                        txtDescription.Item(1).Text = datasrcstr(3)
                        txtUnit.Item(1).Text = datasrcstr(4)
                        txtMatcost.Item(1).Text = datasrcstr(5)
                        txtLabrate.Item(1).Text = datasrcstr(6)
                        txtTax.Item(1).Text = datasrcstr(7)
                        Me.Text1.Text = datasrcstr(8)
                        Me.SectionName.Text = datasrcstr(9)
                        txtmarkup.Item(1).Text = datasrcstr(12)
                        Me.Text2.Text = datasrcstr(14)
                        Me.TextBox1.Text = datasrcstr(17)
                        If Me.TextBox1.Text = "0" Then
                            Me.TextBox1.Text = ""
                        End If

                        close_rsest()
                        nodex.Expand()
                        Me.TreeView1.SelectedNode = nodex
                        Exit Sub
                    End If
                End If
nextrsestrec_part: 
                rsest.MoveNext()
            Loop 
        End If
        ' Reached when no row matched or the tag is none of the three kinds; the node is still
        ' expanded and selected.
        nodex.Expand()
        Me.TreeView1.SelectedNode = nodex
        close_rsest()
cleanexit: 
        Exit Sub
Error_handler: 
        Select Case Err.Number
            Case 91
                GoTo SetPrevNode
            Case 35601
                ' Error 35601 is ignored and execution continues at the next statement.
                Resume Next
            Case Else
        End Select
        MsgBox(Err.Description & "  " & Err.Number, MsgBoxStyle.OkOnly, "Northwind Business Tools")
        Resume cleanexit
    End Sub
    Sub load_categorys()
        TreeView1.Nodes.Clear()
        TreeView1.HotTracking = True

        stra = app_path
        ' Resume Next stays in effect for the rest of this routine, so later failures here do not
        ' stop it. Only a data source that fails to open is shown, and the load stops there.
        On Error Resume Next
        openstring = "data Source=" & app_path & "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring & openstring)
        ' This Open error is taken to mean the database file is missing, and the program ends.
        If Err.Number = -2147467259 Then
            MsgBox("Unable To Find Installed Files!" & vbCrLf & vbCrLf & "Please Reinstall Northwind Business Tools" & vbCrLf & vbCrLf & "Be Sure To Install To The Default Directory")
            Err.Clear()
            End
        End If
        ' The first row of the fonts table gives the tree font name (field 0) and size (field 1).
        dftrs.Open("select * from [fonts]", dftdbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

        stra = dftrs.Fields.Item(0).Value
        X = dftrs.Fields.Item(1).Value
        TreeView1.Font = VB6.FontChangeName(TreeView1.Font, stra)
        TreeView1.Font = VB6.FontChangeSize(TreeView1.Font, CSng(X))
        dftrs.Close()
        dftdbconn.Close()
        ' The detail boxes are display only.
        Text1.Enabled = False
        SectionName.Enabled = False
        Text2.Enabled = False
        TextBox1.Enabled = False
        txtDescription.Item(1).Enabled = False
        txtUnit.Item(1).Enabled = False
        txtMatcost.Item(1).Enabled = False
        txtLabrate.Item(1).Enabled = False
        txtTax.Item(1).Enabled = False
        txtmarkup.Item(1).Enabled = False
        txtMfr.Item(1).Enabled = False
        txtCatalogno.Item(1).Enabled = False
        cleartext()

        Err.Clear()
        open_rsest_2()
        If Err.Number <> 0 Then
            MsgBox(Err.Description & "  " & CStr(Err.Number), MsgBoxStyle.OkOnly, "Northwind Business Tools")
            Exit Sub
        End If
        ' BOF right after opening means the items table is empty. One row is seeded so the tree
        ' has at least one category.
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
        ' The root node is labelled with datasrc and tagged "mdb".
        nodedb1 = TreeView1.Nodes.Add(datasrc) 'creates the root node
        nodedb1.Tag = "mdb"
        Dim rootIndex As Integer = nodedb1.Index


        rsest.MoveFirst()
        strb = rsest.Fields.Item(8).Value
        ' One category node is made per run of equal field 8 values. Rows of the same section must
        ' be adjacent, or that section appears more than once.
        Do Until rsest.EOF

            stry = rsest.Fields.Item(9).Value
            strx = rsest.Fields.Item(8).Value
            stra = strx & "_" & stry
            nodex1 = nodedb1.Nodes.Add(rsest.Fields(9).Value)
            ' The tag carries the key after "~", e.g. "category~3_Electrical".
            nodex1.Tag = "category" & "~" & stra
            ' Placeholder child so the category node can be expanded.
            nodea1 = nodex1.Nodes.Add("item")
            rsest.MoveNext()
            Do Until rsest.EOF

                If rsest.Fields.Item(8).Value = strb Then


                    rsest.MoveNext()
                Else

                    strb = rsest.Fields.Item(8).Value

                    ' The current row starts a new section; the outer loop reads it without moving
                    ' first.
                    GoTo categoryloopstart
                End If
            Loop 
categoryloopstart: 
        Loop

        nodedb1.Expand()

    End Sub
    ''' <summary>
    ''' Returns in node_key the text after the last "~", e.g. "category~3_Electrical" gives
    ''' "3_Electrical". The tag must contain "~".
    ''' </summary>
    Sub get_node_key(ByVal nodetag As String)
        'Get section "key" from node tag name
        'That is the section number and(or) name or other
        'info that identifies the key code for that node

        stra = nodetag
        intx = Len(stra)
        inta = 1
        c = 1
        inty = 0
        strc = ""
        Do Until c = 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = Microsoft.VisualBasic.Left(strb, 1)
            If strx = "~" Then
                'if true then we are at the character that seperates the 
                'key from the tag (~) then string set done
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, inta - 1)
            End If
            inta = inta + 1

        Loop
        node_key = strc

    End Sub
    ''' <summary>
    ''' Expects a key of the form Number_Name_SubNumber_SubName. "3_Electrical_2_Wiring" gives
    ''' Section_Number 3, section_Name Electrical, subsectionNumber 2, subsectionName Wiring.
    ''' </summary>
    Sub disect_subcat_tag(ByVal subcat_tag As String)
        get_node_key(subcat_tag)
        'now disect the key into the section number and section name

        'we will now start off by disecting the section name
        'section names cannot have underscores in their name
        'routine uses this feature to find and seperate the key into
        'the section name (from the terminating underscore) to the end of the string
        'and the section number from the beginning of the string to the first  _ 
        'from left to write

        stra = node_key
        intx = Len(stra)
        inta = 1
        inty = 0
        Dim instx As Integer
        instx = 0
        c = 1
        strc = ""
        Do Until c = 0
            instx = instx + 1
            strb = Microsoft.VisualBasic.Right(stra, instx)
            strx = Microsoft.VisualBasic.Left(strb, 1)
            If strx = "_" Then
                'if true then we are at the character that seperates the 
                'section name  from the section number then string set done
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, inta - 1)
            End If
            inta = inta + 1
        Loop
        ' Text after the last underscore, so a subsection name with an underscore keeps only its
        ' tail.
        subsectionName = strc
        ' Drops the subsection name and its underscore, leaving "3_Electrical_2".
        stra = Microsoft.VisualBasic.Left(stra, intx - inta + 1)
        inty = 0
        c = 1
        b = 1
        Do Until c = 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = Microsoft.VisualBasic.Left(strb, 1)
            If strx = "_" Then
                'if true then we are at the character that seperates the 
                'section number from the section name then string set done
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, b - 1)
            End If
            a = a + 1
            b = b + 1
        Loop
        ' The number parts must be numeric and fit in a Short, or the conversion fails.
        subsectionNumber = CShort(strc)

        'now disect the key into the section number and section name
        stra = node_key
        intx = Len(stra)
        c = 1
        inty = 0
        strc = ""
        Do Until c = 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Left(stra, inty)
            strx = Microsoft.VisualBasic.Right(strb, 1)
            If strx = "_" Then
                'if true then we are at the character that seperates the 
                'section name  from the section number then string set done
                'we found the section number
                c = 0
            Else
                'only get strings to the terminating _
                strc = strc & strx
            End If

        Loop
        Section_Number = CShort(strc)
        ' Text after the first underscore; the section name runs up to the next one.
        strx = Microsoft.VisualBasic.Right(stra, intx - inty)
        c = 1
        instx = 0

        str1 = ""
        Do Until c = 0
            instx = instx + 1
            strb = Microsoft.VisualBasic.Left(strx, instx)
            str2 = Microsoft.VisualBasic.Right(strb, 1)
            If str2 = "_" Then
                'if true then we are at the character that seperates the 
                'section name  from the section number then string set done
                c = 0
            Else
                'only get strings to the terminating _
                str1 = str1 & str2
            End If
        Loop
        section_Name = str1

        'then now we have the subsection number and name, the section number, name
        'and the complete node_key for tags, etc

    End Sub
	    Sub open_subcategory(ByVal node_tag As String)
        'special query which does not refresh any data from the actual databases to the treeview
        disect_subcat_tag(node_tag)
        intx = subsectionNumber
        inta = Section_Number

        ' The connection is opened only when closed. An ADO recordset must be closed before it can
        ' be opened again.
        If dbestconn.State = ObjectStateEnum.adStateClosed Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = ObjectStateEnum.adStateOpen Then rsest.Close()
        rsest.Open("select * from [items] where [SectionNumber] = " & inta & " and [subSectionNumber] = " & intx & " Order By   Tag, subtag ", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic) 'open to default database 

    End Sub
    Sub open_category(ByVal node_tag As String)
        'special query which does not refresh any data from the actual databases to the treeview

        'Unlike  the greater open type functions this one will filter  all subsections with the section number

        If dbestconn.State = ObjectStateEnum.adStateClosed Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = ObjectStateEnum.adStateOpen Then rsest.Close()

        get_node_key(node_tag)
        str2 = node_key
        inta = 1
        inty = 1
        strx = ""
        intx = Len(str2)
        ' Reads the characters before the first "_" as the section number.
        Do While inty <> 0
            'we will take this in multiple steps 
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
        intx = CShort(strx)
        If rsest.State <> ObjectStateEnum.adStateClosed Then rsest.Close()
        ' Sorted by subsection first, so items of one subsection are adjacent.
        rsest.Open("select * from items where SectionNumber = " & intx & " Order By   SubSectionNumber, Tag, subtag ", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic) 'open to default database 
    End Sub
	    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' The menu item runs the same code as Command1.
        Call Command1_Click(Command1, New System.EventArgs())
    End Sub
	    Sub open_group(ByVal groupnode_tag As String)

        'special query which does not refresh any data from the actual databases to the treeview
        disect_group_tag(groupnode_tag)
        intx = GroupNumber
        inta = Section_Number

        If dbestconn.State = ObjectStateEnum.adStateClosed Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = ObjectStateEnum.adStateOpen Then rsest.Close()
        ' Filters by section and group, sorted by subsection then subtag.
        rsest.Open("select * from [items] where [SectionNumber] = " & inta & " and [GroupNumber] = " & intx & " Order By   subsectionnumber,subtag", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic) 'open to default database 
    End Sub

End Class
