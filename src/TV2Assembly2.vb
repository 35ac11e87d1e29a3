' Shows the items table as a tree of categories, groups, subcategories and parts that fills in as
' nodes are expanded, and copies a double-clicked part into the AssemblyDetail table and the
' assembly edit grid. Expanding a node queries rows through the shared rsest recordset and
' replaces the node's "item" placeholder with children. Each child's Tag holds a kind prefix, a
' "~" and an underscore-joined key built from row fields. Double-clicking a part reopens the rows
' and rebuilds that key for each one; on the first match it writes one AssemblyDetail record,
' appends a grid row on AsemblyEditForm and fills the detail boxes. The routines share variables
' declared outside them (nodex, nodex1, rsest, the connections and the str* scratch strings), so
' each overwrites what the others left behind.
#Region "Imports"
Imports ADODB
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
#End Region

Partial Friend Class TV2Assembly2
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public WithEvents TreeView1 As System.Windows.Forms.TreeView
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Shape1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Control arrays; only index 1 of each array is read or written in this form.
    ''' </summary>
    Public WithEvents txtCatalogno As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtDescription As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtLabrate As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtMatcost As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtMfr As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtTax As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtUnit As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtmarkup As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents SectionName As System.Windows.Forms.TextBox
#End Region

    ''' <summary>
    ''' Empties the section and item boxes and hides TextBox2 and Label22. check_subcategory calls
    ''' it before writing SectionName, TextBox1 and Text2, so those new values survive.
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
    ''' Fills a subcategory node with one part or space node per matching row. Nodes of any other
    ''' kind pass straight through to Exit Sub.
    ''' </summary>
    Private Sub check_subcategory(ByVal tree_node As TreeNode)                  '07/12/09
        On Error GoTo err_handler
        nodex1 = tree_node
        If Microsoft.VisualBasic.Left(nodex1.Tag, 11) = "subcategory" Then
            ' GetNodeCount(True) counts all descendants, so the lone "item" placeholder gives 1.
            ' Anything above that means the node was already filled and is left as is.
            If nodex1.GetNodeCount(True) > 1 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Removes the placeholder before real children are added.
            nodex1.Nodes.Clear()


            Dim parent_node As TreeNode
            parent_node = nodex1.Parent

            ' A subcategory directly under a category is queried by its own tag. Under a group,
            ' the group's query runs first and open_group_subcategory then works from that result.
            If Microsoft.VisualBasic.Left(parent_node.Tag, 8) = "category" Then
                open_subcategory(nodex1.Tag)                                   '08/14/09
            ElseIf Microsoft.VisualBasic.Left(parent_node.Tag, 5) = "group" Then
                open_group(parent_node.Tag)
                open_group_subcategory(nodex1)
            End If


            ' With no rows the recordset sits at BOF and the node is left with no children, since
            ' the placeholder was already cleared.
            If rsest.BOF Then
                Exit Sub
            End If
            rsest.MoveFirst()

            Do Until rsest.EOF
                '07/31/09
                If Not IsDBNull(rsest.Fields(16).Value) Then
                    If rsest.Fields(16).Value <> GroupNumber Then
                        GoTo skip_record
                    End If
                End If
                ' Rows with no field 3 become blank " " nodes tagged "space" instead of "part".
                If Not IsDBNull(rsest.Fields(3).Value) Then
                    strb = rsest.Fields(3).Value
                    stra1 = "part"
                Else
                    strb = " "
                    stra1 = "space"
                End If
                nodea1 = nodex1.Nodes.Add(strb)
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

                ' The key is fields 8, 0, 3, 9 and 13 to 18 joined by "_", with each null written
                ' as "_". For example, fields 8=2, 0=57, 3="Box", 9=1 with 13 to 18 all null give
                ' "2_57_Box_1" followed by twelve underscores. The double-click handler rebuilds
                ' this same layout to find the row again.
                stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value _
                    & "_" & strb & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd _
                    & "_" & str2 & "_" & stre & "_" & strg & "_" & strf             '07/31/09
                nodea1.Tag = stra1 & "~" & stra

skip_record:
                rsest.MoveNext()
            Loop
            ' Runs after the loop, so the boxes are cleared only once the children are in place.
            cleartext()

            If Microsoft.VisualBasic.Left(nodex1.Parent.Tag, 8) = "category" Then
                SectionName.Text = nodex1.Parent.Text
                TextBox1.Text = ""
            ElseIf Microsoft.VisualBasic.Left(nodex1.Parent.Tag, 5) = "group" Then      '08/15/09
                SectionName.Text = nodex1.Parent.Parent.Text
                TextBox1.Text = nodex1.Parent.Text
            End If
            Text2.Text = subsectionName                                 '12/15/23
            Me.Cursor = Cursors.Default
        End If
        Exit Sub

' On any error the message is shown and the whole tree is rebuilt from load_categorys. nodex1 is
' then re-selected if it is set.
err_handler:
        MsgBox(Err.Description)
        TreeView1.Nodes.Clear()
        load_categorys()
        TreeView1.Focus()
        If Not nodex1 Is Nothing Then TreeView1.SelectedNode = nodex1
    End Sub
    ''' <summary>
    ''' Runs the item query for one group. It reads GroupNumber and Section_Number after
    ''' disect_group_tag has parsed the tag.
    ''' </summary>
    Public Sub open_group(ByVal groupnode_tag As String)                        '07/30/09

        disect_group_tag(groupnode_tag)
        intx = GroupNumber
        inta = Section_Number
        ' State 0 is closed, so an already open connection is reused.
        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        ' A recordset cannot be reopened while open (State 1), so it is closed first.
        If rsest.State = 1 Then rsest.Close()
        ' Rows are ordered by subsectionnumber and subtag, so rows of one subcategory come
        ' together. The static cursor allows the later MoveFirst and BOF checks.
        rsest.Open("select * from [items] where [SectionNumber] = " & inta _
                 & " and [GroupNumber] = " & intx _
                 & " Order By   subsectionnumber,subtag", dbestconn, CursorTypeEnum.adOpenStatic _
                 , LockTypeEnum.adLockOptimistic)
    End Sub


    ''' <summary>
    ''' nodex is not assigned here; when it is Nothing, a double-click does nothing.
    ''' </summary>
    Private Sub TreeView1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TreeView1.DoubleClick
        If nodex Is Nothing Then
            Exit Sub
        End If
        str3 = nodex.Tag
        ' The node key is taken from the tag before the kind check, so it is refreshed even for
        ' non-part nodes.
        get_node_key(str3)                          '03/19/11

        ' Only part nodes are copied; any other node just resets the selection and the highlight.
        If Microsoft.VisualBasic.Left(nodex.Tag, 4) <> "part" Then
            nodex = Nothing                         '03/31/10
            Shape1.BackColor = System.Drawing.SystemColors.Control
            Shape1.Refresh()
            Exit Sub
        End If
        strx = nodex.Name
        stry = nodex.Text

        ' The edit connection is closed and reopened so each double-click starts from a fresh
        ' connection.
        If eddbconn.State = ObjectStateEnum.adStateOpen Then
            eddbconn.Close()
        End If
        eddbconn.Open(dftprovstring & dftopenstring)
        edrs.Open("select * from [AssemblyDetail]", eddbconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        Call open_rsest()
        inta = rsest.Fields.Count
        ' ReDim without Preserve sizes the array to field count plus one and discards values from
        ' the previous double-click.
        ReDim datasrcstr(inta)
        '12/15/05
        Shape1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
        Shape1.Refresh()
        Beep()
        rsest.MoveFirst()                               '12/15/05
        Do Until rsest.EOF
            ' Rows with no field 3 became space nodes and can never match a part key.
            If IsDBNull(rsest.Fields(3).Value) Then
                GoTo skip_record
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
            stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value _
            & "_" & rsest.Fields(3).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd _
            & "_" & str2 & "_" & stre & "_" & strg & "_" & strf             '07/31/09
            ' Compared against the key get_node_key produced from the node's tag.
            If node_key = stra Then                                          '03/18/11
                For a = 0 To rsest.Fields.Count - 1                         '03/19/11
                    If IsDBNull(rsest.Fields(a).Value) Then
                        ' Null fields are stored as "0", so later arithmetic and the Text2 check
                        ' see a number rather than DBNull.
                        datasrcstr(a) = "0"                                  '03/23/11
                    Else
                        datasrcstr(a) = rsest.Fields(a).Value    '03/19/11
                    End If

                Next
                ' rowx is the old last row index, and the row added below gets index grid_rows.
                ' With 3 rows (0 to 2), rowx is 2 and the new row is 3, which is the row the
                ' TextMatrix calls write to.
                Dim grid_rows, rowx As Short
                grid_rows = AsemblyEditForm.MSHFlexGrid2.Rows
                rowx = grid_rows - 1
                edrs.AddNew()
                edrs.Fields(0).Value = rowx
                edrs.Fields(1).Value = datasrcstr(1)
                edrs.Fields(2).Value = datasrcstr(2)
                edrs.Fields(4).Value = datasrcstr(3)
                edrs.Fields(5).Value = datasrcstr(4)
                ' Marked-up cost is cost plus markup percent of cost. A cost of 10 with a markup
                ' of 20 gives 10 + 10 * 0.2 = 12.
                edrs.Fields(6).Value = datasrcstr(5) + (datasrcstr(5) * (datasrcstr(12) / 100))  '10/18/12
                edrs.Fields(7).Value = datasrcstr(6)
                edrs.Fields(8).Value = datasrcstr(7)            '03/04/15

                edrs.Fields(12).Value = datasrcstr(8)
                edrs.Fields(13).Value = datasrcstr(9)
                edrs.Fields(14).Value = datasrcstr(10)
                edrs.Fields(16).Value = datasrcstr(12)          '10/18/12
                edrs.Fields(17).Value = IdNumber
                edrs.Update()
                AsemblyEditForm.MSHFlexGrid2.AddItem(rowx)
                ' Grid columns 2 to 6 are read back from the saved record, so they show the
                ' marked-up cost in column 4.
                AsemblyEditForm.MSHFlexGrid2.set_TextMatrix(grid_rows, 2, edrs.Fields(4).Value)
                AsemblyEditForm.MSHFlexGrid2.set_TextMatrix(grid_rows, 3, edrs.Fields(5).Value)
                AsemblyEditForm.MSHFlexGrid2.set_TextMatrix(grid_rows, 4, edrs.Fields(6).Value)
                AsemblyEditForm.MSHFlexGrid2.set_TextMatrix(grid_rows, 5, edrs.Fields(7).Value)
                AsemblyEditForm.MSHFlexGrid2.set_TextMatrix(grid_rows, 6, edrs.Fields(8).Value)
                AsemblyEditForm.MSHFlexGrid2.Refresh()
                ' All four recordsets and connections are closed only on this matching path.
                edrs.Close()
                eddbconn.Close()
                rsest.Close()
                dbestconn.Close()
                nodex = Nothing                                             '03/19/11
                Shape1.BackColor = System.Drawing.SystemColors.Control
                Shape1.Refresh()
                txtMfr(1).Text = datasrcstr(1)
                txtCatalogno(1).Text = datasrcstr(2)
                txtDescription(1).Text = datasrcstr(3)
                txtUnit(1).Text = datasrcstr(4)
                ' The box shows the raw cost from the row, not the marked-up value written to
                ' field 6.
                txtMatcost(1).Text = datasrcstr(5)
                txtLabrate(1).Text = datasrcstr(6)                           '03/04/15
                txtTax(1).Text = datasrcstr(7)

                Text1.Text = datasrcstr(8)
                SectionName.Text = datasrcstr(9)
                txtmarkup(1).Text = datasrcstr(12)
                Text2.Text = datasrcstr(14)                                 '12/15/23
                ' A "0" here can come from a null field, so it is shown as blank.
                If Text2.Text = "0" Then Text2.Text = ""


                ' Leaving at the first match means one double-click adds at most one
                ' AssemblyDetail row.
                Exit Sub

            End If
skip_record:
            rsest.MoveNext()
        Loop
        ' No row matched. Because datasrcstr was just re-dimensioned, these boxes are set from
        ' empty elements.
        nodex = Nothing                                             '11/04/11
        Shape1.BackColor = System.Drawing.SystemColors.Control
        Shape1.Refresh()
        Text1.Text = datasrcstr(8)
        SectionName.Text = datasrcstr(9)
        Text2.Text = datasrcstr(14)                                  '12/15/23
        If Text2.Text = "0" Then Text2.Text = ""
    End Sub

    ''' <summary>
    ''' While the tree has focus the item boxes cannot be edited. txtDescription is not included.
    ''' </summary>
    Private Sub TreeView1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TreeView1.Enter

        txtUnit(1).ReadOnly = True
        txtMatcost(1).ReadOnly = True                                 '11/01/11
        txtLabrate(1).ReadOnly = True
        txtTax(1).ReadOnly = True
        txtmarkup(1).ReadOnly = True
        txtMfr(1).ReadOnly = True
        txtCatalogno(1).ReadOnly = True
    End Sub
    Private Sub TreeView1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        X = VB6.PixelsToTwipsX(X)
        Y = VB6.PixelsToTwipsY(Y)

    End Sub

    ''' <summary>
    ''' Dividing by &amp;H100000 maps MouseButtons.Left to 1 and Right to 2, so only a right-button
    ''' release opens the context menu.
    ''' </summary>
    Private Sub TreeView1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseUp

        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        X = VB6.PixelsToTwipsX(X)
        Y = VB6.PixelsToTwipsY(Y)
        If Button = 2 Then
            ContextMenuStrip1.Show()

        End If

    End Sub


    ''' <summary>
    ''' Shows the tree of the current data source, as TV2Assemblys does on Load.
    ''' </summary>
    Private Sub TV2Assembly2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' datasource_update runs before load_categorys so the tree is built from the current
        ' source.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        datasource_update()
        load_categorys()
        TreeView1.Focus()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills a category or group node the first time it is opened, as TV2Assemblys does: a node per
    ''' group (in a category) and per subcategory, each with an "item" placeholder, and a part node
    ''' (a space node for an item with no description) per other item, tagged with get_string's key.
    ''' Subcategories are filled by check_subcategory.
    ''' </summary>
    Private Sub TreeView1_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
        nodex1 = e.Node
        ' Same placeholder test as check_subcategory. A node with only its "item" child counts as
        ' unfilled.
        If nodex1.GetNodeCount(True) > 1 Then Exit Sub
        If Microsoft.VisualBasic.Left(nodex1.Tag, 11) = "subcategory" Then
            ' Subcategories are filled by the dedicated routine. The recordset is closed here
            ' because that routine leaves it open.
            check_subcategory(nodex1)
            close_rsest()
            Exit Sub
        ElseIf Microsoft.VisualBasic.Left(nodex1.Tag, 8) = "category" Then
            open_category(nodex1.Tag)
        ElseIf Microsoft.VisualBasic.Left(nodex1.Tag, 5) = "group" Then
            open_group(nodex1.Tag)
        Else
            Exit Sub
        End If
        ' Clears the placeholder only after the query has run.
        nodex1.Nodes.Clear()
        ' Starting strb empty ensures the first group or subcategory row always creates a node.
        strb = ""
        Do Until rsest.EOF
            stra = ""
            ' Only a category splits rows into groups. Inside a group, rows with a field 13 become
            ' subcategories and the rest become parts.
            If Microsoft.VisualBasic.Left(nodex1.Tag, 8) = "category" And Not IsDBNull(rsest.Fields(16).Value) Then
                ' For example, fields 8=2, 9=1 and 16=5 give the tag "group~2_1_5_" followed by
                ' field 17, and field 17 is also the node text.
                stra = "group~" & rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(16).Value & "_" & rsest.Fields(17).Value
                str2 = rsest.Fields(17).Value
            ElseIf Not IsDBNull(rsest.Fields(13).Value) Then
                stra = "subcategory~" & rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value
                str2 = rsest.Fields(14).Value
            Else
                get_string()
                If IsDBNull(rsest.Fields(3).Value) Then
                    nodea1 = nodex1.Nodes.Add(" ")
                    nodea1.Tag = "space~" & str1
                Else
                    nodea1 = nodex1.Nodes.Add(rsest.Fields(3).Value)
                    nodea1.Tag = "part~" & str1
                End If
            End If
            ' Rows of one group or subcategory come together, so each gets a single node.
            If stra <> "" And stra <> strb Then
                nodea1 = nodex1.Nodes.Add(str2)
                nodea1.Tag = stra
                ' The placeholder gives the new node an expand marker and leaves its count at 1,
                ' so its first expansion fills it.
                nodea1.Nodes.Add("item")
                strb = stra
            End If
            rsest.MoveNext()
        Loop
        ' The recordset is closed after each expansion. The next query reopens it.
        close_rsest()
    End Sub
End Class
