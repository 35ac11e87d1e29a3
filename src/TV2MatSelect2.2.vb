' A form that fills its text boxes from database rows when the user selects a node in TreeView1.
' The prefix of the node's Tag decides which query runs: category, group, subcategory or part.
' Each branch opens the shared recordset rsest through an open_* helper and copies a row into
' datasrcstr, storing DBNull as 0. It then writes fields into the boxes and closes the recordset
' with close_rsest. The node is kept in the shared fields nodex1 and prevnode1, which the later
' branches and the error handler read. A part node has no query of its own: its row is found by
' rebuilding a key from each row of its category and comparing it with node_key.
Partial Friend Class TV2MatSelect2
    Inherits System.Windows.Forms.Form

    Public WithEvents TreeView1 As System.Windows.Forms.TreeView
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Control arrays. This code writes only element 1 of each, and only after a part row has been
    ''' matched.
    ''' </summary>
    Public WithEvents txtCatalogno As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtDescription As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtLabrate As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtMatcost As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtMfr As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtTax As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtUnit As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtmarkup As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    ''' <summary>
    ''' Shows the node text for a group, or field 17 for a subcategory or part, but only when the
    ''' row's field 16 is not null. Otherwise it is cleared.
    ''' </summary>
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents SectionName As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shown together with Label22 only while the selected part has both a markup and a material
    ''' cost.
    ''' </summary>
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents Label22 As System.Windows.Forms.Label

    ''' <summary>
    ''' Nodes whose Tag starts with "mdb" cancel every collapse, so their children stay listed.
    ''' </summary>
    Private Sub TreeView1_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeCollapse
        If Strings.Left(e.Node.Tag, 3) = "mdb" Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Sends the selection to one of the branches by Tag prefix. Every branch that loads data
    ''' returns early, and any failure ends in AfterSelectError.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim nodea As TreeNode
        If e.Node Is Nothing Then
            Return
        End If
        ' The branches after L1 read nodex1 rather than e.Node, so it must be set before the
        ' prefix tests.
        sourcenode1 = e.Node
        nodeselected1 = e.Node
        nodex1 = e.Node
        ' An mdb node jumps to L1, matches none of its prefixes and exits without loading
        ' anything.
        If Strings.Left(e.Node.Tag, 3) = "mdb" Then

        End If
        If Strings.Left(e.Node.Tag, 8) = "category" Then

            ' The handler is armed before the collapse below, so an error 91 raised there can be
            ' retried from L0.
            On Error GoTo AfterSelectError

            ' Keeps only one category expanded. The first selection seeds prevnode1, and each
            ' later one collapses the previous category.
            If prevnode1 Is Nothing Then prevnode1 = e.Node
            If Not prevnode1 Is e.Node Then
                prevnode1.Collapse()
            End If
        Else
            GoTo L1
        End If
L0:
        nodex1 = e.Node
        ' prevnode1 is updated before any data access. A second error 91 from here on fails the
        ' retry test in the handler, so it shows a message instead of looping back.
        prevnode1 = e.Node
        open_category(nodex1.Tag)
        ' ReDim with Fields.Count gives Count+1 slots, one more than the copy loop fills. Nulls
        ' become 0 so every slot can be assigned to a text box.
        ReDim datasrcstr(rsest.Fields.Count)
        For a = 0 To rsest.Fields.Count - 1
            If IsDBNull(rsest.Fields(a).Value) Then
                datasrcstr(a) = 0
            Else
                datasrcstr(a) = rsest.Fields(a).Value
            End If
        Next
        cleartext()
        Text1.Text = datasrcstr(8)
        nodex1.Expand()
        SectionName.Text = datasrcstr(9)
        close_rsest
        Return

L1:
        If Strings.Left(nodex1.Tag, 5) = "group" Then
            On Error GoTo AfterSelectError
            strx = nodex1.Tag
            stry = nodex1.Text
            open_group(nodex1.Tag)
            ReDim datasrcstr(rsest.Fields.Count)
            For a2 = 0 To rsest.Fields.Count - 1
                If IsDBNull(rsest.Fields(a2).Value) Then
                    datasrcstr(a2) = 0
                Else
                    datasrcstr(a2) = rsest.Fields(a2).Value
                End If
            Next
            cleartext()
            Text1.Text = datasrcstr(8)
            SectionName.Text = datasrcstr(9)
            ' Field 16 only gates TextBox1 here; the text written is the node's own label.
            If Not IsDBNull(rsest.Fields(16).Value) Then
                TextBox1.Text = nodex1.Text
            Else
                TextBox1.Text = ""

            End If
            Text2.Text = ""

            close_rsest()
            nodex1.EnsureVisible()
            close_rsest()
            nodex1.Expand()
            Return
        ElseIf Strings.Left(nodex1.Tag, 11) = "subcategory" Then

            On Error GoTo AfterSelectError
            ' The parent's Tag picks the query. Under a group, the group is opened first and then
            ' the subcategory inside it. A parent that is neither causes no open call here.
            nodea = nodex1.Parent

            If Strings.Left(nodea.Tag, 8) = "category" Then
                open_subcategory(nodex1.Tag)
            ElseIf Strings.Left(nodea.Tag, 5) = "group" Then
                open_group(nodea.Tag)
                open_group_subcategory(nodex1)
            End If
            strx = nodex1.Tag
            stry = nodex1.Text


            ReDim datasrcstr(rsest.Fields.Count)
            For a2 = 0 To rsest.Fields.Count - 1
                If IsDBNull(rsest.Fields(a2).Value) Then
                    datasrcstr(a2) = 0
                Else
                    datasrcstr(a2) = rsest.Fields(a2).Value
                End If
            Next
            cleartext()
            Text1.Text = datasrcstr(8)
            SectionName.Text = datasrcstr(9)
            If Not IsDBNull(rsest.Fields(16).Value) Then
                TextBox1.Text = rsest.Fields(17).Value
            Else
                TextBox1.Text = ""

            End If
            ' A null field 14 was stored as 0, so the box shows "0". The part branch shows ""
            ' instead.
            Text2.Text = datasrcstr(14)
            close_rsest()
            nodex1.EnsureVisible()
            close_rsest()
            nodex1.Expand()
            Return
        ElseIf Strings.Left(nodex1.Tag, 4) = "part" Then
            On Error GoTo AfterSelectError

            ' This branch never calls cleartext. If no row matches, the boxes keep whatever the
            ' previous selection put there.
            get_node_key(nodex1.Tag)

            open_category(nodex1.Tag)
            ReDim datasrcstr(rsest.Fields.Count)
            ' Scans every row of the category query and skips rows whose field 3 is null.
            rsest.MoveFirst()
            While rsest.EOF = False
                If Not IsDBNull(rsest.Fields(3).Value) Then

                    If Not IsDBNull(rsest.Fields(16).Value) Then
                        stre = rsest.Fields(16).Value
                    Else
                        stre = "_"
                    End If
                    If Not IsDBNull(rsest.Fields(17).Value) Then
                        strg = rsest.Fields(17).Value
                    Else
                        strg = "_"
                    End If
                    If Not IsDBNull(rsest.Fields(18).Value) Then
                        strf = rsest.Fields(18).Value
                    Else
                        strf = "_"
                    End If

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
                    ' The key joins fields 8, 0, 3 and 9, then 13 to 18, with "_" between parts
                    ' and "_" for each null. For example, with 8="A", 0=5, 3="Wire", 9="S" and 13
                    ' to 18 all null, the key is "A_5_Wire_S" followed by twelve underscores.
                    stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & rsest.Fields(3).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf

                    ' The first matching row wins and the routine returns. Later rows with the
                    ' same key are never read.
                    If node_key = stra Then

                        For a1 = 0 To rsest.Fields.Count - 1
                            If IsDBNull(rsest.Fields(a1).Value) Then
                                datasrcstr(a1) = 0
                            Else
                                datasrcstr(a1) = rsest.Fields(a1).Value
                            End If
                        Next
                        txtMfr.Item(1).Text = datasrcstr(1)
                        txtCatalogno.Item(1).Text = datasrcstr(2)
                        txtDescription.Item(1).Text = datasrcstr(3)
                        txtUnit.Item(1).Text = datasrcstr(4)
                        txtMatcost.Item(1).Text = datasrcstr(5)
                        txtLabrate.Item(1).Text = datasrcstr(6)
                        txtTax.Item(1).Text = datasrcstr(7)
                        Text1.Text = datasrcstr(8)
                        SectionName.Text = datasrcstr(9)
                        If Not IsDBNull(rsest.Fields(16).Value) Then
                            TextBox1.Text = datasrcstr(17)
                        Else
                            TextBox1.Text = ""

                        End If
                        txtmarkup.Item(1).Text = datasrcstr(12)
                        If Not IsDBNull(rsest.Fields(14).Value) Then
                            Text2.Text = rsest.Fields(14).Value
                        Else
                            Text2.Text = ""
                        End If
                        ' Markup is a percentage added to material cost. A cost of 20 with markup
                        ' 15 gives 20 + 20 × 0.15 = 23. Empty text or exactly "0" hides the
                        ' result, and because nulls were stored as 0, a missing cost or markup
                        ' hides it too.
                        If txtmarkup.Item(1).Text <> "" And txtmarkup.Item(1).Text <> "0" Then
                            If txtMatcost.Item(1).Text <> "" And txtMatcost.Item(1).Text <> "0" Then
                                TextBox2.Visible = True
                                Label22.Visible = True
                                TextBox2.Text = CDbl(txtMatcost.Item(1).Text) + CDbl(txtMatcost.Item(1).Text) * (CDbl(txtmarkup.Item(1).Text) / 100)
                            Else
                                TextBox2.Text = ""
                                TextBox2.Visible = False
                                Label22.Visible = False
                            End If
                        Else
                            TextBox2.Text = ""
                            TextBox2.Visible = False
                            Label22.Visible = False
                        End If
                        close_rsest()
                        TreeView1.SelectedNode = nodex1
                        nodex1.EnsureVisible()
                        close_rsest()
                        Return
                    End If

                End If
                rsest.MoveNext()
            End While
            ' Reached only when no row matched node_key.
            close_rsest()

        End If
L2:
        Exit Sub

' Error 91 raised in the category branch before L0 resumes at L0 and reloads the current node as a
' category. Error 35601 resumes at the next statement. Any other error shows its description and
' ends the handler.
AfterSelectError:
        Me.Cursor = Cursors.Default

        Select Case Err.Number
            Case 91
                If Strings.Left(nodex1.Tag, 8) = "category" And Not prevnode1 Is nodex1 Then Resume L0
            Case 35601
                Resume Next
        End Select
        ' A part scan can fail with the recordset still open mid-loop, so it is closed before the
        ' message.
        If Strings.Left(nodex1.Tag, 4) = "part" Then close_rsest()
        MsgBox(Err.Description)

        Resume L2
    End Sub
End Class
