' Fills a form's detail text boxes from the items table when a tree node is selected, and builds
' item nodes under a subcategory the first time it is opened. Nodes are told apart by the prefix
' of their Tag: category, group, subcategory or part. Each branch opens the recordset rsest
' through an open_* helper, copies the current record into datasrcstr with nulls turned to 0, and
' shows chosen fields. An item is identified by a key of fields 8, 0, 3, 9 and 13 to 18 joined by
' underscores. The methods share state through variables such as rsest, nodex1, stra and strc, so
' each call overwrites what the previous one left.
Imports ADODB
Imports VB = Microsoft.VisualBasic

Partial Friend Class TV2Sections
    Inherits System.Windows.Forms.Form

    Public WithEvents TreeView1 As System.Windows.Forms.TreeView
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents txtCatalogno As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtDescription As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtLabrate As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtMatcost As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtMfr As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtTax As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtUnit As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtmarkup As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents SectionName As System.Windows.Forms.TextBox
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents Label22 As System.Windows.Forms.Label

    ''' <summary>
    ''' Empties every detail field and hides the marked-up cost box and its label; each AfterSelect
    ''' branch calls it before filling only the fields that apply to its node kind, so values from
    ''' the previously selected node do not linger.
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
    ''' <summary>
    ''' Positions rsest on the item whose rebuilt key equals nodeselected's Name. The section number
    ''' is the part of the Name before its first underscore, so a Name starting 12_345_... queries
    ''' section 12 only; each record's key is then rebuilt and compared. On a match rsest stays on
    ''' that record; with no match the loop ends with rsest at EOF.
    ''' </summary>
    Private Sub findmatch()
        str1 = nodeselected.Text
        stra = nodeselected.Name
        intx = Len(stra)
        c = 1 : X = 0
        strc = ""
        ' Walks the Name one character at a time, collecting into strc until the first underscore;
        ' field 8 therefore must not contain an underscore for the section number to come out
        ' whole.
        Do Until c = 0
            X = X + 1
            strb = VB.Left(stra, X)
            strx = VB.Right(strb, 1)
            If strx = "_" Then
                c = 0
                Exit Do
            Else
                strc = strc & strx
            End If
        Loop

        ' Opens the shared connection only when it is closed (State 0) and closes rsest if open
        ' (State 1) so that it can be reopened with the new query.
        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring _
            & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then
            rsest.Close()
        End If

        ' CLng turns the collected text into a number for the SQL; after this strc is free, and
        ' the loop below reuses it for field 13.
        rsest.Open("select * from items where SectionNumber = " & CLng(strc) & " Order By  SectionNumber, Tag, SubSectionNumber, subtag", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

        rsest.MoveFirst()
        Do Until rsest.EOF
            ' A null description becomes a single space, the same text check_subcategory gives
            ' such rows.
            If IsDBNull(rsest.Fields(3).Value) Then str3 = " " Else str3 = rsest.Fields(3).Value
            If Not IsDBNull(rsest.Fields(13).Value) Then strc = rsest.Fields(13).Value Else strc = "_"
            If Not IsDBNull(rsest.Fields(14).Value) Then strd = rsest.Fields(14).Value Else strd = "_"
            If Not IsDBNull(rsest.Fields(15).Value) Then str2 = rsest.Fields(15).Value Else str2 = "_"
            ' Here fields 16 to 18 are handled together: when field 16 is null, 17 and 18 are not
            ' read and all three become underscores.
            If Not IsDBNull(rsest.Fields(16).Value) Then
                stre = rsest.Fields(16).Value
                strg = rsest.Fields(17).Value
                strf = rsest.Fields(18).Value
            Else
                stre = "_"
                strg = "_"
                strf = "_"
            End If
            ' Key layout: fields 8, 0, description, 9, then 13 to 18, each null placeholder adding
            ' one more underscore; with 8=12, 0=345, 3=Wire, 9=Electrical and the rest null the
            ' key is 12_345_Wire_Electrical followed by twelve underscores.
            str1 = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
            If str1 = stra Then Exit Sub
            rsest.MoveNext()
        Loop
    End Sub
    ''' <summary>
    ''' Same search as findmatch, but the records are ordered by section, subsection and subtag
    ''' without Tag, so when several records share a key the first in this order is the one chosen.
    ''' </summary>
    Private Sub findmatch_ordersubtag()
        str1 = nodeselected.Text
        stra = nodeselected.Name
        intx = Len(stra)
        c = 1 : X = 0
        strc = ""
        Do Until c = 0
            X = X + 1
            strb = VB.Left(stra, X)
            strx = VB.Right(strb, 1)
            If strx = "_" Then
                c = 0
                Exit Do
            Else
                strc = strc & strx
            End If
        Loop
        ' Assigning the collected text to intx converts it implicitly, where findmatch uses CLng.
        intx = strc
        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring _
            & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then
            rsest.Close()
        End If

        rsest.Open("select * from items where SectionNumber = " & intx & " Order By  SectionNumber, SubSectionNumber, subtag", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

        rsest.MoveFirst()
        Do Until rsest.EOF
            If IsDBNull(rsest.Fields(3).Value) Then str3 = " " Else str3 = rsest.Fields(3).Value
            If Not IsDBNull(rsest.Fields(13).Value) Then strc = rsest.Fields(13).Value Else strc = "_"
            If Not IsDBNull(rsest.Fields(14).Value) Then strd = rsest.Fields(14).Value Else strd = "_"
            If Not IsDBNull(rsest.Fields(15).Value) Then str2 = rsest.Fields(15).Value Else str2 = "_"
            If Not IsDBNull(rsest.Fields(16).Value) Then
                stre = rsest.Fields(16).Value
                strg = rsest.Fields(17).Value
                strf = rsest.Fields(18).Value
            Else
                stre = "_"
                strg = "_"
                strf = "_"
            End If
            str1 = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
            If str1 = stra Then Exit Sub
            rsest.MoveNext()
        Loop
    End Sub
    ''' <summary>
    ''' Shows the detail of the selected node, choosing a branch by Tag prefix. Category nodes
    ''' collapse the previously selected category and show section number and name; group and
    ''' subcategory nodes add group and subsection fields; part nodes locate their item record and
    ''' fill every item box.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        Dim Y As TreeNode

        If e.Node Is Nothing Then Exit Sub
        sourcenode1 = e.Node
        Call cleartext()

        nodeselected1 = e.Node
        nodex1 = e.Node
        If VB.Left(e.Node.Tag, 3) = "mdb" Then
        End If
        If VB.Left(e.Node.Tag, 8) = "category" Then
            On Error GoTo errorhandler
            ' prevnode1 remembers the last category selected, so picking a different category
            ' collapses the old one.
            If prevnode1 Is Nothing Then
                prevnode1 = e.Node
            End If
            If prevnode1 IsNot e.Node Then
                prevnode1.Collapse()
                GoTo part2
            Else
                GoTo part2
            End If
        Else
            ' Every non-category node continues at part3; a Tag with none of the known prefixes
            ' reaches Get_out without showing anything.
            GoTo part3
        End If

part2:
        nodex1 = e.Node : prevnode1 = e.Node
        Call open_category(nodex1.Tag)

        ' ReDim gives indexes 0 to Count; nulls are stored as 0 so the boxes show 0 instead of
        ' DBNull. Field 8 is the leading key part that findmatch reads as the section number, and
        ' field 9 is shown as the section name.
        ReDim datasrcstr(rsest.Fields.Count)
        For a = 0 To rsest.Fields.Count - 1
            If IsDBNull(rsest.Fields(a).Value) Then datasrcstr(a) = 0 Else datasrcstr(a) = rsest.Fields(a).Value
        Next
        Call cleartext()
        Text1.Text = datasrcstr(8)
        nodex1.Expand()
        SectionName.Text = datasrcstr(9)
        Call close_rsest()
        Exit Sub

part3:
        ' For a group, TextBox1 shows the node's own text as the group label only when field 16 of
        ' the opened record is set.
        If VB.Left(nodex1.Tag, 5) = "group" Then
            On Error GoTo errorhandler
            strx = nodex1.Tag : stry = nodex1.Text
            Call open_group(nodex1.Tag)

            ReDim datasrcstr(rsest.Fields.Count)
            For a2 = 0 To rsest.Fields.Count - 1
                If IsDBNull(rsest.Fields(a2).Value) Then datasrcstr(a2) = 0 Else datasrcstr(a2) = rsest.Fields(a2).Value
            Next
            Call cleartext()
            Text1.Text = datasrcstr(8)
            SectionName.Text = datasrcstr(9) 'Section name

            If Not IsDBNull(rsest.Fields(16).Value) Then
                TextBox1.Text = nodex1.Text
            Else
                TextBox1.Text = ""
            End If
            Text2.Text = ""
            Call close_rsest()

            nodex1.EnsureVisible()
            Call close_rsest()
            nodex1.Expand()
            Exit Sub
        End If

        ' A subcategory can sit under a category or under a group; the parent's Tag decides how
        ' rsest is opened, the same choice check_subcategory makes.
        If VB.Left(nodex1.Tag, 11) = "subcategory" Then
            On Error GoTo errorhandler
            Y = nodex1.Parent
            If VB.Left(Y.Tag, 8) = "category" Then
                Call open_subcategory(nodex1.Tag)
            ElseIf VB.Left(Y.Tag, 5) = "group" Then
                Call open_group(Y.Tag)
                open_group_subcategory(nodex1)
            End If
            strx = nodex1.Tag : stry = nodex1.Text 'added to track tags
            ReDim datasrcstr(rsest.Fields.Count)
            For a2 = 0 To rsest.Fields.Count - 1
                If IsDBNull(rsest.Fields(a2).Value) Then datasrcstr(a2) = 0 Else datasrcstr(a2) = rsest.Fields(a2).Value
            Next
            Call cleartext()
            Text1.Text = datasrcstr(8)
            SectionName.Text = datasrcstr(9)

            If Not IsDBNull(rsest.Fields(16).Value) Then
                ' Field 17 goes into the same box that check_subcategory fills with the group
                ' node's text, and field 14 is shown in Text2.
                TextBox1.Text = rsest.Fields(17).Value
            Else
                TextBox1.Text = ""
            End If
            Text2.Text = datasrcstr(14)
            Call close_rsest()
            nodex1.EnsureVisible()
            Call close_rsest()
            nodex1.Expand()
            Exit Sub
        End If

        ' get_node_key takes the node's Tag, and the category's records are scanned for one whose
        ' rebuilt key equals node_key. Rows with a null description are skipped, since
        ' check_subcategory tags them space rather than part.
        If VB.Left(nodex1.Tag, 4) = "part" Then
            On Error GoTo errorhandler
            Call get_node_key(nodex1.Tag)
            Call open_category(nodex1.Tag)
            rsest.MoveFirst()
            Do Until rsest.EOF
                If IsDBNull(rsest.Fields(3).Value) Then
                    GoTo rsest_movenext
                End If

                If Not IsDBNull(rsest.Fields(16).Value) Then stre = rsest.Fields(16).Value Else stre = "_"
                If Not IsDBNull(rsest.Fields(17).Value) Then strg = rsest.Fields(17).Value Else strg = "_"
                If Not IsDBNull(rsest.Fields(18).Value) Then strf = rsest.Fields(18).Value Else strf = "_"
                If Not IsDBNull(rsest.Fields(13).Value) Then strc = rsest.Fields(13).Value Else strc = "_"
                If Not IsDBNull(rsest.Fields(14).Value) Then strd = rsest.Fields(14).Value Else strd = "_"
                If Not IsDBNull(rsest.Fields(15).Value) Then str2 = rsest.Fields(15).Value Else str2 = "_"

                ' Unlike findmatch, the description is used directly and fields 16 to 18 are
                ' substituted one by one, the same construction check_subcategory writes into part
                ' tags.
                stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & rsest.Fields(3).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
                If node_key = stra Then
                    ' The boxes below map fields 1 to 9 and 12 directly, so a null cost or markup
                    ' shows as 0.
                    For a1 = 0 To rsest.Fields.Count - 1
                        If IsDBNull(rsest.Fields(a1).Value) Then datasrcstr(a1) = 0 Else datasrcstr(a1) = rsest.Fields(a1).Value
                    Next
                    txtMfr(1).Text = datasrcstr(1)
                    txtCatalogno(1).Text = datasrcstr(2)
                    txtDescription(1).Text = datasrcstr(3)
                    txtUnit(1).Text = datasrcstr(4)
                    txtMatcost(1).Text = datasrcstr(5)
                    txtLabrate(1).Text = datasrcstr(6)
                    txtTax(1).Text = datasrcstr(7)
                    Text1.Text = datasrcstr(8)
                    SectionName.Text = datasrcstr(9) 'Section name

                    If Not IsDBNull(rsest.Fields(16).Value) Then
                        TextBox1.Text = datasrcstr(17)
                    Else
                        TextBox1.Text = ""
                    End If

                    txtmarkup(1).Text = datasrcstr(12)
                    If Not IsDBNull(rsest.Fields(14).Value) Then
                        Text2.Text = rsest.Fields(14).Value
                    Else
                        Text2.Text = ""
                    End If
                    ' The marked-up cost appears only when markup and material cost are both
                    ' neither blank nor 0. The text values convert to numbers implicitly, e.g.
                    ' cost 10 and markup 25 give 10 + 10 * (25 / 100) = 12.5. With a markup but no
                    ' cost, the box stays as cleartext left it, blank and hidden.
                    If txtmarkup(1).Text <> "" And txtmarkup(1).Text <> "0" Then
                        If txtMatcost(1).Text <> "" And txtMatcost(1).Text <> "0" Then
                            TextBox2.Visible = True
                            Label22.Visible = True
                            TextBox2.Text = (txtMatcost(1).Text + (txtMatcost(1).Text * (txtmarkup(1).Text / 100)))
                        End If
                    Else
                        TextBox2.Text = ""
                        TextBox2.Visible = False
                        Label22.Visible = False
                    End If
                    Call close_rsest()
                    TreeView1.SelectedNode = nodex1
                    nodex1.EnsureVisible()
                    Call close_rsest()
                    Exit Sub
                End If
rsest_movenext:
                rsest.MoveNext()
            Loop
        End If
Get_out:
        Exit Sub
' Restores the default cursor, then error 91 retries the node as a category load through part2,
' 35601 resumes at the statement after the failing one, and any other error is shown before
' leaving through Get_out.
errorhandler:
        Me.Cursor = Cursors.Default
        Select Case Err.Number
            Case 91 'had to reduce name of subcategory to 40 characters cause an error if longer
                GoTo part2
            Case 35601 : Resume Next
        End Select
        MsgBox(Err.Description)
        Resume Get_out
    End Sub
    ''' <summary>
    ''' Builds the item child nodes of a subcategory. A node with more than one descendant counts as
    ''' already built; otherwise its children are cleared and one node is added per matching record,
    ''' tagged part~ or space~ followed by the key AfterSelect's part branch compares. The header
    ''' boxes are then filled from ancestor nodes.
    ''' </summary>
    Private Sub check_subcategory(ByVal tree_node As System.Windows.Forms.TreeNode)
        Dim parent_parent_node As System.Windows.Forms.TreeNode
        On Error GoTo err_hand
        nodex1 = tree_node
        If VB.Left(CStr(nodex1.Tag), 11) = "subcategory" Then
            ' GetNodeCount(True) counts all descendants, so a single child does not count as
            ' built; it is cleared and the list is rebuilt.
            If nodex1.GetNodeCount(True) > 1 Then
                Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            Else
                nodex1.Nodes.Clear()
                'Export the items in the subcategory to the item treeview.
                parent_parent_node = nodex1.Parent
                If VB.Left(CStr(parent_parent_node.Tag), 8) = "category" Then
                    open_subcategory(CStr(nodex1.Tag))
                ElseIf VB.Left(CStr(parent_parent_node.Tag), 5) = "group" Then
                    open_group(CStr(parent_parent_node.Tag))
                    open_group_subcategory(nodex1)
                End If
                ' An empty recordset has BOF set, and the method returns with no nodes added.
                If rsest.BOF Then
                    Exit Sub
                End If
                rsest.MoveFirst()
                Do While Not rsest.EOF
                    ' Rows with field 16 set to a value other than GroupNumber belong to another
                    ' group and are skipped; rows with null field 16 are kept. The jump lands on
                    ' Loop after MoveNext, so a skipped row still advances the recordset.
                    If Not IsDbNull(rsest.Fields(16).Value) Then
                        If rsest.Fields(16).Value <> GroupNumber Then
                            rsest.MoveNext()
                            GoTo more_records
                        End If
                    End If
                    ' Rows with a description become part nodes showing it; rows without one
                    ' become blank space nodes, which no AfterSelect branch handles.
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
                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & strb & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
                    ' Example: a row with fields 8=12, 0=345, 3=Wire, 9=Electrical and 13 to 18
                    ' null gets the tag part~12_345_Wire_Electrical followed by twelve
                    ' underscores.
                    nodea1.Tag = stra1 & "~" & stra
                    rsest.MoveNext()

more_records:
                Loop
                cleartext()
                ' Header boxes come from ancestors: under a category the parent is the section;
                ' under a group the grandparent is the section and the parent gives the group
                ' label.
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

' On any error the message is shown, the tree is reloaded from scratch by load_categorys, and
' nodex1 is reselected when it is set.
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
End Class
