' Finds and shows the estimate item records that match tree nodes. Node names encode a record key:
' a section number before the first underscore, then field values joined by underscores. findmatch
' and findmatch_ordersubtag query that section's items through the shared dbestconn connection and
' rsest recordset. They leave rsest on the record whose rebuilt key equals the node name, or at
' EOF if no record matches. The AfterSelect handler branches on the node's Tag prefix (category,
' group, subcategory, part), loads the record's fields into datasrcstr, fills the form's text
' boxes and closes rsest, and errors in those branches go to one handler at the end.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class TV2EstAssembly
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts rsest on the items record whose composite key equals nodeselected.Name. It uses the
    ''' module-level string variables as scratch space, so their earlier values are overwritten.
    ''' </summary>
    Private Sub findmatch()
        str1 = nodeselected.Text
        stra = nodeselected.Name
        intx = Len(stra)
        c = 1
        X = 0
        strc = ""
        ' Walks the name one character at a time and appends each to strc until the first
        ' underscore. For a name such as "12_..." strc ends as "12", which becomes the
        ' SectionNumber filter.
        Do While c <> 0
            X = X + 1
            strb = VB.Left(stra, X)
            strx = VB.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop
        ' Opens the shared connection only when it is closed, and closes any earlier query so that
        ' rsest can be opened again.
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            dbestconn.Open((dftprovstring) & "Data Source=" & datapath)
        End If
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
            rsest.Close()
        End If
        ' Uses a static, optimistic cursor so the caller can move over and edit the matched
        ' record. Unlike findmatch_ordersubtag, this sort order includes Tag.
        rsest.Open("select * from items where SectionNumber = " & CInt(strc) & " Order By  SectionNumber, Tag, SubSectionNumber, subtag", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rsest.MoveFirst()
        Do While Not rsest.EOF
            ' A null field 3 becomes a space while the other optional fields become "_". The
            ' rebuilt key matches only if the node names were built with the same substitutes.
            If IsDBNull(rsest.Fields(3).Value) Then
                str3 = " "
            Else
                str3 = rsest.Fields(3).Value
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
            ' Fields 17 and 18 are read only when field 16 is non-null; when field 16 is null, all
            ' three become "_".
            If Not IsDBNull(rsest.Fields(16).Value) Then
                stre = rsest.Fields(16).Value
                strg = rsest.Fields(17).Value
                strf = rsest.Fields(18).Value
            Else
                stre = "_"
                strg = "_"
                strf = "_"
            End If

            ' The key is fields 8, 0, 3, 9, 13, 14, 15, 16, 17 and 18 joined by underscores, so
            ' field 8 is the section number parsed from the node name above.
            str1 = rsest.Fields(8).Value & "_" &
              rsest.Fields(0).Value & "_" &
              str3 & "_" &
              rsest.Fields(9).Value & "_" &
              strc & "_" &
              strd & "_" &
              str2 & "_" &
              stre & "_" &
              strg & "_" &
              strf

            ' Leaves rsest open on the matching record for the caller to use.
            If str1 = stra Then
                Exit Do
            End If
            rsest.MoveNext()
        Loop
    End Sub

    ''' <summary>
    ''' Matches the same way as findmatch, but converts the section prefix with CShort and sorts by
    ''' SectionNumber, SubSectionNumber, subtag, without Tag.
    ''' </summary>
    Private Sub findmatch_ordersubtag()
        str1 = nodeselected.Text
        stra = nodeselected.Name
        intx = Len(stra)
        c = 1
        X = 0
        strc = ""
        Do While c <> 0
            X = X + 1
            strb = VB.Left(stra, X)
            strx = VB.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop
        ' CShort accepts only values from -32768 to 32767, so a non-numeric or larger prefix
        ' raises an error here. intx is reused, so the length stored above is replaced.
        intx = CShort(strc)
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            dbestconn.Open((dftprovstring) & "Data Source=" & datapath)
        End If
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
            rsest.Close()
        End If
        rsest.Open("select * from items where SectionNumber = " & intx & " Order By  SectionNumber, SubSectionNumber, subtag", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rsest.MoveFirst()
        Do While Not rsest.EOF
            If IsDBNull(rsest.Fields(3).Value) Then
                str3 = " "
            Else
                str3 = rsest.Fields(3).Value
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
                strg = rsest.Fields(17).Value
                strf = rsest.Fields(18).Value
            Else
                stre = "_"
                strg = "_"
                strf = "_"
            End If

            str1 = rsest.Fields(8).Value & "_" &
              rsest.Fields(0).Value & "_" &
              str3 & "_" &
              rsest.Fields(9).Value & "_" &
              strc & "_" &
              strd & "_" &
              str2 & "_" &
              stre & "_" &
              strg & "_" &
              strf

            If str1 = stra Then
                Exit Do
            End If
            rsest.MoveNext()
        Loop
    End Sub

    ''' <summary>
    ''' Handles node selection by branching on the first characters of the node's Tag. Only the
    ''' category, group, subcategory and part branches load data.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        If e.Node Is Nothing Then Exit Sub

        sourcenode1 = e.Node() 'is this necessary
        cleartext()
        nodeselected1 = e.Node()
        nodex1 = e.Node
        If VB.Left(CStr(e.Node.Tag), 3) = "mdb" Then
        End If
        ' For category nodes, collapses the previously selected category when a different one is
        ' chosen, so only one category stays expanded.
        If VB.Left(CStr(e.Node.Tag), 8) = "category" Then
            On Error GoTo onerror_treeview_label
            If prevnode1 Is Nothing Then
                prevnode1 = e.Node
            End If
            If Not (prevnode1 Is e.Node) Then
                prevnode1.Collapse()
            End If
        Else
            GoTo cont1
        End If
' The error handler also jumps back here on error 91, loading the node as a category.
select_category_label:
        nodex1 = e.Node
        prevnode1 = e.Node
        Call open_category(CStr(nodex1.Tag))
        ' ReDim with Fields.Count gives Count + 1 slots, and the last one stays unset. Null fields
        ' are stored as "0" so the text boxes never receive DBNull.
        ReDim datasrcstr(rsest.Fields.Count)
        For a1 = 0 To rsest.Fields.Count - 1
            If IsDBNull(rsest.Fields(a1).Value) Then
                datasrcstr(a1) = CStr(0)
            Else
                datasrcstr(a1) = rsest.Fields(a1).Value
            End If
        Next a1
        ' Clears the boxes again after loading, then refills them from field 8 (Text1) and field 9
        ' (SectionName).
        cleartext()
        Text1.Text = datasrcstr(8)
        nodex1.Expand()
        SectionName.Text = datasrcstr(9)

        Call close_rsest()
        Exit Sub
cont1:
        ' For group nodes, loads the record through open_group. TextBox1 shows the node text only
        ' when field 16 is non-null, and Text2 is blanked.
        If VB.Left(CStr(nodex1.Tag), 5) = "group" Then
            On Error GoTo onerror_treeview_label

            strx = CStr(nodex1.Tag)
            stry = nodex1.Text
            Call open_group(CStr(nodex1.Tag))
            ReDim datasrcstr(rsest.Fields.Count)
            For a2 = 0 To rsest.Fields.Count - 1
                If IsDBNull(rsest.Fields(a2).Value) Then
                    datasrcstr(a2) = CStr(0)
                Else
                    datasrcstr(a2) = rsest.Fields(a2).Value
                End If
            Next a2
            cleartext()
            Text1.Text = datasrcstr(8)
            SectionName.Text = datasrcstr(9)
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
        ' Loads a subcategory according to its parent. Under a category it calls open_subcategory
        ' with the node's own Tag. Under a group it first opens the parent group, then calls
        ' open_group_subcategory with the node. A parent of any other kind leaves rsest as it was.
        If VB.Left(CStr(nodex1.Tag), 11) = "subcategory" Then

            On Error GoTo onerror_treeview_label

            Dim MyTypeOfNode As TreeNode
            MyTypeOfNode = nodex1.Parent
            If VB.Left(CStr(MyTypeOfNode.Tag), 8) = "category" Then
                Call open_subcategory(CStr(nodex1.Tag))
            Else
                If VB.Left(MyTypeOfNode.Tag, 5) = "group" Then
                    Call open_group(CStr(MyTypeOfNode.Tag))
                    Call open_group_subcategory(nodex1)
                End If
            End If
            strx = CStr(nodex1.Tag)
            stry = nodex1.Text
            ReDim datasrcstr(rsest.Fields.Count)
            For a2 = 0 To rsest.Fields.Count - 1
                If IsDBNull(rsest.Fields(a2).Value) Then
                    datasrcstr(a2) = CStr(0)
                Else
                    datasrcstr(a2) = rsest.Fields(a2).Value
                End If
            Next a2
            cleartext()
            Text1.Text = datasrcstr(8)
            SectionName.Text = datasrcstr(9)
            ' Here TextBox1 takes field 17. Text2 takes field 14 from datasrcstr, so a null field
            ' 14 shows as "0".
            If Not IsDBNull(rsest.Fields(16).Value) Then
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
        ' For part nodes, scans the records returned by open_category for one whose rebuilt key
        ' equals node_key.
        If VB.Left(CStr(nodex1.Tag), 4) = "part" Then
            On Error GoTo onerror_treeview_label

            Call get_node_key(CStr(nodex1.Tag))
            open_category((nodex1.Tag))
            rsest.MoveFirst()
            Do While Not rsest.EOF
                ' Records with a null field 3 are skipped, so they can never match. Unlike
                ' findmatch, field 3 gets no space substitute, and fields 16 to 18 are each
                ' substituted on their own.
                If IsDBNull(rsest.Fields(3).Value) Then
                    GoTo cont2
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
                stra = rsest.Fields(8).Value & "_" &
                    rsest.Fields(0).Value & "_" &
                    rsest.Fields(3).Value & "_" &
                    rsest.Fields(9).Value & "_" &
                    strc & "_" &
                    strd & "_" &
                    str2 & "_" &
                    stre & "_" &
                    strg & "_" &
                    strf

                If node_key = stra Then
                    ' Copies the matched record into datasrcstr, with nulls as "0", and spreads
                    ' fields 1 to 9 and 12 over the part's text boxes.
                    ReDim datasrcstr(rsest.Fields.Count)

                    For a1 = 0 To rsest.Fields.Count - 1
                        If IsDBNull(rsest.Fields(a1).Value) Then
                            datasrcstr(a1) = CStr(0)
                        Else
                            datasrcstr(a1) = rsest.Fields(a1).Value
                        End If
                    Next a1
                    txtMfr(1).Text = datasrcstr(1)
                    txtCatalogno(1).Text = datasrcstr(2)
                    txtDescription(1).Text = datasrcstr(3)
                    txtUnit(1).Text = datasrcstr(4)
                    txtMatcost(1).Text = datasrcstr(5)
                    txtLabrate(1).Text = datasrcstr(6)
                    txtTax(1).Text = datasrcstr(7)
                    Text1.Text = datasrcstr(8)
                    SectionName.Text = datasrcstr(9)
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
                    ' Shows the marked-up price only when markup and material cost are both
                    ' non-empty and non-zero. For example, cost 10 and markup 20 give 10 + 10 * 20
                    ' / 100 = 12. A markup of "" or "0" hides the price box and its label.
                    If txtmarkup(1).Text <> "" And txtmarkup(1).Text <> "0" Then
                        If txtMatcost(1).Text <> "" And txtMatcost(1).Text <> "0" Then
                            TextBox2.Visible = True
                            Label22.Visible = True
                            TextBox2.Text = CStr(CDbl(txtMatcost(1).Text) + CDbl(txtMatcost(1).Text) * (CDbl(txtmarkup(1).Text) / 100))
                        End If
                    Else
                        TextBox2.Text = ""
                        TextBox2.Visible = False
                        Label22.Visible = False
                    End If
                    Call close_rsest()
                    Me.TreeView1.SelectedNode = nodex1
                    nodex1.EnsureVisible()

                    Call close_rsest()
                    Exit Sub
                End If
cont2:
                rsest.MoveNext()

            Loop
        End If
' Reached when a part branch scans to EOF without a match; the boxes stay as cleared at the start.
exit_treeview_label:
        Exit Sub
' The handler is armed only inside the four Tag branches, so errors earlier in the method are not
' routed here. It resets the cursor before deciding how to continue.
onerror_treeview_label:
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Select Case Err.Number
            ' Error 91 (object variable not set) sends control back to load the node as a
            ' category.
            Case 91
                GoTo select_category_label
            ' Resume Next carries on with the statement after the one that failed.
            Case 35601
                Resume Next
            ' Any other error is shown to the user, and the method then ends through
            ' exit_treeview_label.
            Case Else
                MsgBox(Err.Description)
                Resume exit_treeview_label
        End Select
    End Sub

End Class
