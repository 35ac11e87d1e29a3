Option Strict Off
Option Explicit On
Partial Friend Class TreeView2form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the detail boxes this form fills (as TreeView3_DragDrop's SHOWNODE does).
    ''' </summary>
    Private Sub cleartext()
        Text1.Text = ""
        Text2.Text = ""
        txtSectionName(1).Text = ""
        txtDescription(1).Text = ""
        txtUnit(1).Text = ""
        txtMatcost(1).Text = ""
        txtLabrate(1).Text = ""
        txtTax(1).Text = ""
        txtmarkup(1).Text = ""
        txtMfr(1).Text = ""
        txtCatalogno(1).Text = ""
    End Sub

    ''' <summary>
    ''' Opens rsest on the items of one category, taking the section number from nd1a's key (copy
    ''' of TV3's open_rsestSql; nodex1 stands in while no node is picked).
    ''' </summary>
    Private Sub open_rsestSql()
        If nd1a Is Nothing Then
            nd1a = nodex1
        End If
        If nd1a.Tag Is Nothing Then
            nd1a.Tag = nodex1.Tag
        End If
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then
            rsest.Close()
        End If

        ' The characters before the first underscore of node_key form the section number.
        get_node_key(CStr(nd1a.Tag))
        inta = 1
        str2 = node_key
        c = 1
        strx = ""
        Do While c <> 0
            stra = Microsoft.VisualBasic.Left(str2, inta)
            strb = Microsoft.VisualBasic.Right(stra, 1)
            If strb = "_" Then
                c = 0
            Else
                strx = strx & strb
                inta = inta + 1
            End If
        Loop
        intx = CShort(strx)

        If rsest.State <> ADODB.ObjectStateEnum.adStateClosed Then rsest.Close()
        rsest.Open("select * from items where SectionNumber = " & intx & " Order By SectionNumber,GroupNumber,SubSectionNumber, Tag,Grouptag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
    End Sub

    ''' <summary>
    ''' Lays the tree out as TV2MaterialsSelection's load_categorys does: the data source node
    ''' ("mdb") holding one "category~SectionNumber_SectionName" node per section, each with an
    ''' "item" placeholder child. An empty items table first gets one seed row.
    ''' </summary>
    Private Sub load_categorys()
        TreeView3.Nodes.Clear()
        cleartext()
        open_rsest_2()
        If rsest.BOF Then
            rsest.AddNew()
            rsest.Fields(0).Value = "1"
            rsest.Fields(3).Value = "Item1"
            rsest.Fields(8).Value = "1"
            rsest.Fields(9).Value = "Section/Catagory1"
            rsest.Update()
        End If
        nodex1 = TreeView3.Nodes.Add(datasrc)
        nodex1.Tag = "mdb"
        rsest.MoveFirst()
        Do Until rsest.EOF
            strb = CStr(rsest.Fields(8).Value)
            nodea1 = nodex1.Nodes.Add(CStr(rsest.Fields(9).Value))
            nodea1.Tag = "category~" & strb & "_" & CStr(rsest.Fields(9).Value)
            nodea1.Nodes.Add("item")
            ' The rows come sorted by section, so the section's other rows follow at once.
            Do Until rsest.EOF
                If CStr(rsest.Fields(8).Value) <> strb Then Exit Do
                rsest.MoveNext()
            Loop
        Loop
        nodex1.Expand()
    End Sub

    ''' <summary>
    ''' Puts into str1 the key of the current rsest row in this form's seven-part form (fields 8,
    ''' 0, 3, 9, 13, 14, 15 joined by "_"), with the parts in str3 (" " for a null field 3), strx,
    ''' stry and str4 ("_" for a null field 13 to 15), and into stra1 the kind of node the row
    ''' makes ("space" without a description, else "part"), as TreeView3_DragDrop reads them.
    ''' </summary>
    Private Sub get_string()
        If IsDBNull(rsest.Fields(3).Value) Then str3 = " " Else str3 = rsest.Fields(3).Value
        If IsDBNull(rsest.Fields(13).Value) Then strx = "_" Else strx = rsest.Fields(13).Value
        If IsDBNull(rsest.Fields(14).Value) Then stry = "_" Else stry = rsest.Fields(14).Value
        If IsDBNull(rsest.Fields(15).Value) Then str4 = "_" Else str4 = rsest.Fields(15).Value
        If IsDBNull(rsest.Fields(3).Value) Then stra1 = "space" Else stra1 = "part"
        str1 = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strx & "_" & stry & "_" & str4
    End Sub

    ''' <summary>
    ''' Leaves rsest on the first row whose fields 8 and 9, joined by "_", equal the key of
    ''' nodeselected1 (a category), and strc holding its section number (copy of TV3's findcatmatch).
    ''' </summary>
    Private Sub findcatmatch()
        get_node_key(nodeselected1.Tag)
        stra = node_key
        intx = Len(stra)
        c = 1
        inty = 0
        strc = ""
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
        inta = Len(strc)
        inty = intx - (inta + 1)
        strx = Microsoft.VisualBasic.Right(stra, inty)
        stra = strc & "_" & strx

        open_rsest()
        Do While Not rsest.EOF
            If rsest.Fields(8).Value & "_" & rsest.Fields(9).Value = stra Then
                Exit Sub
            Else
                rsest.MoveNext()
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Adds a new section holding one first item (as TV3's AddCat): item number one past the
    ''' highest field 0, section number one past the highest field 8.
    ''' </summary>
    Private Sub AddCat()
        Dim sectionnumb As Short = 0
        open_rsest()
        lasttag = 0
        Do Until rsest.EOF
            If CDbl(rsest.Fields(0).Value) > CDbl(lasttag) Then lasttag = CStr(rsest.Fields(0).Value)
            If CShort(rsest.Fields(8).Value) > sectionnumb Then sectionnumb = CShort(rsest.Fields(8).Value)
            rsest.MoveNext()
        Loop
        rsest.AddNew()
        rsest.Fields(0).Value = CDbl(lasttag) + 1
        rsest.Fields(3).Value = "item1"
        rsest.Fields(8).Value = sectionnumb + 1
        rsest.Fields(9).Value = "Section/Category" & sectionnumb + 1
        rsest.Update()
        Label6.Text = CStr(rsest.RecordCount) & " Items In DataSource"

        nodex1 = TreeView3.TopNode.Nodes.Add(CStr(rsest.Fields(9).Value))
        nodex1.Tag = "category~" & rsest.Fields(8).Value & "_" & rsest.Fields(9).Value
        NewNode = nodex1.Nodes.Add("Item1")
        ' This form's part tags hold seven fields; the empty subsection number, name and subtag
        ' are "_".
        NewNode.Tag = "part~" & rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & rsest.Fields(3).Value & "_" & rsest.Fields(9).Value & "______"
        cleartext()
        Text1.Text = CStr(rsest.Fields(8).Value)
        txtSectionName(1).Text = CStr(rsest.Fields(9).Value)
        txtDescription(1).Text = CStr(rsest.Fields(3).Value)
        close_rsest()
        nodeselected1 = NewNode
        TreeView3.SelectedNode = NewNode
        NewNode.EnsureVisible()
    End Sub

    ''' <summary>
    ''' Adds an item under the selected category or subcategory (or beside the selected item): item
    ''' number and subtag one past the highest of the section, tag in this form's seven-field key.
    ''' </summary>
    Private Sub AddItemSub()
        Dim maxtag, maxorder As Double
        nodex1 = TreeView3.SelectedNode
        If nodex1 Is Nothing Then Exit Sub
        If Strings.Left(nodex1.Tag, 4) = "part" Or Strings.Left(nodex1.Tag, 5) = "space" Then nodex1 = nodex1.Parent
        If Strings.Left(nodex1.Tag, 11) = "subcategory" Then
            disect_subcat_tag(CStr(nodex1.Tag))
        ElseIf Strings.Left(nodex1.Tag, 8) = "category" Then
            nodeselected1 = nodex1
            get_node_key(CStr(nodex1.Tag))
            findcat()
            Section_Number = CShort(strc)
            section_Name = strx
        Else
            Exit Sub
        End If
        nd1a = nodex1
        open_rsestSql()
        Do Until rsest.EOF
            If rsest.Fields(0).Value > maxtag Then maxtag = rsest.Fields(0).Value
            If Not IsDBNull(rsest.Fields(15).Value) AndAlso rsest.Fields(15).Value > maxorder Then maxorder = rsest.Fields(15).Value
            rsest.MoveNext()
        Loop
        rsest.AddNew()
        rsest.Fields(0).Value = maxtag + 1
        rsest.Fields(3).Value = "item"
        rsest.Fields(8).Value = Section_Number
        rsest.Fields(9).Value = section_Name
        stra = "_" & "_" & "_"
        If Strings.Left(nodex1.Tag, 11) = "subcategory" Then
            rsest.Fields(13).Value = subsectionNumber
            rsest.Fields(14).Value = subsectionName
            rsest.Fields(15).Value = maxorder + 1
            stra = subsectionNumber & "_" & subsectionName & "_" & (maxorder + 1)
        End If
        rsest.Update()
        NewNode = nodex1.Nodes.Add("item")
        NewNode.Tag = "part~" & Section_Number & "_" & (maxtag + 1) & "_item_" & section_Name & "_" & stra
        open_rsest()
        Label6.Text = CStr(rsest.RecordCount) & " Items In DataSource"
        close_rsest()
        cleartext()
        nodeselected1 = NewNode
        TreeView3.SelectedNode = NewNode
        NewNode.EnsureVisible()
    End Sub

    ''' <summary>
    ''' Deletes the row of the selected item or space and its node, after asking (TV3's delete_sub
    ''' for this form's controls). Sections and subsections are refused.
    ''' </summary>
    Private Sub delete_sub()
        Dim ndx As System.Windows.Forms.TreeNode
        nodeselected1 = TreeView3.SelectedNode
        If nodeselected1 Is Nothing Then Exit Sub
        If Strings.Left(nodeselected1.Tag, 8) = "category" Then
            MsgBox("As A Safety Precaution You Are Not Allowed To Delete Categorys" & vbCr & vbCr & "To Delete A Category - Delete All Items/SubSections.")
            Exit Sub
        End If
        If Strings.Left(nodeselected1.Tag, 11) = "subcategory" Then
            MsgBox("As A Safety Precaution You Are Not Allowed To Delete SubSections" & vbCr & vbCr & "To Delete A SubSection Delete All Items.")
            Exit Sub
        End If
        If Strings.Left(nodeselected1.Tag, 4) <> "part" And Strings.Left(nodeselected1.Tag, 5) <> "space" Then Exit Sub
        If MsgBox("        Deleting " & vbCr & vbCr & "      *-  " & nodeselected1.Text & "  -*" & vbCr & vbCr & "        Are You Sure??", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        findmatch(CStr(nodeselected1.Tag))
        If Not rsest.EOF Then
            rsest.Delete(ADODB.AffectEnum.adAffectCurrent)
            rsest.Update()
        End If
        close_rsest()

        ' The next sibling, else the previous one, else the parent is selected afterwards.
        ndx = nodeselected1.NextNode
        If ndx Is Nothing Then ndx = nodeselected1.PrevNode
        If ndx Is Nothing Then ndx = nodeselected1.Parent
        TreeView3.Nodes.Remove(nodeselected1)
        nodeselected1 = ndx
        TreeView3.SelectedNode = ndx
        cleartext()
        open_rsest()
        Label6.Text = CStr(rsest.RecordCount) & " Items In DataSource"
        close_rsest()
    End Sub

End Class
