' Backs a materials selection form in which a tree of categories, groups, subcategories and parts
' is browsed, and the chosen node's row from the items table is shown in text boxes.
' TreeView1_AfterSelect dispatches on the prefix of the node Tag, asks a loader to open the shared
' recordset rsest, copies the current row into datasrcstr and fills the panel. The findmatch
' routines rebuild an underscore-joined key for each row of one section and stop on the row whose
' key equals nodeselected.Name. rsest, dbestconn, datasrcstr, nodex1, prevnode1 and the str*
' scratch strings are shared state that these routines overwrite in turn.
Imports System.Data.OleDb
Imports mshflexgridlib
Imports VB = Microsoft.VisualBasic
Imports stdole
Imports ADODB
Partial Class TV2MaterialsSelection
    Inherits System.Windows.Forms.Form

    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents TreeView1 As System.Windows.Forms.TreeView
    ''' <summary>
    ''' Only element 1 of each of these control arrays is read or written here, both in cleartext
    ''' and in the part branch of TreeView1_AfterSelect.
    ''' </summary>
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
    ''' <summary>
    ''' Together with Label22, shown only for a part with a nonzero markup and material cost; it
    ''' holds the cost raised by the markup percentage.
    ''' </summary>
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents Label22 As System.Windows.Forms.Label

    ''' <summary>
    ''' Resets every detail box and hides the marked-up cost pair so each selection starts from a
    ''' blank panel; AfterSelect calls it on entry and again after loading a row.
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
    ''' Positions rsest on the items row whose rebuilt key equals nodeselected.Name and leaves the
    ''' recordset open on that row; if none matches, the loop ends at EOF.
    ''' </summary>
    Private Sub findmatch()

        str1 = nodeselected.Text
        stra = nodeselected.Name
        intx = Len(stra)
        c = 1
        X = 0
        strc = ""
        ' Collects the characters of the node name before the first underscore into strc: for a
        ' name starting "12_", X walks 1, 2, 3 and strc ends as "12". Setting c to Nothing ends
        ' the loop once the underscore is reached.
        Do Until c = Nothing

            X = X + 1
            strb = VB.Left(stra, X)
            strx = VB.Right(strb, 1)

            If (strx = "_") Then

                c = Nothing
            Else

                strc = strc & strx

            End If
        Loop
        ' Opens the shared connection only when it is closed, and closes any open recordset first,
        ' since ADO refuses to open a recordset that is already open.
        If (dbestconn.State = ADODB.ObjectStateEnum.adStateClosed) Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If

        If rsest.State = 1 Then
            rsest.Close()
        End If
        ' The prefix narrows the scan to one SectionNumber; CLng makes a non-numeric prefix fail
        ' before the query is sent.
        rsest.Open("select * from items where SectionNumber = " & CLng(strc) & " Order By  SectionNumber, Tag, SubSectionNumber, subtag", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rsest.MoveFirst()
        Do While rsest.EOF = False

            If IsDBNull(rsest.Fields(3).Value) Then
                str3 = " "
            Else
                str3 = rsest.Fields(3).Value
            End If

            ' strc is reused here for the row's field 13, because the section filter has already
            ' gone into the query.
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
            ' Fields 17 and 18 are read only when field 16 is present; otherwise all three become
            ' "_" together.
            If Not IsDBNull(rsest.Fields(16).Value) Then
                stre = rsest.Fields(16).Value
                strg = rsest.Fields(17).Value
                strf = rsest.Fields(18).Value
            Else
                stre = "_"
                strg = "_"
                strf = "_"
            End If
            ' The key joins fields 8, 0, 3, 9, 13, 14, 15, 16, 17 and 18 with underscores, with
            ' nulls as "_" (a blank for field 3). Field 8 = 12, field 0 = 5, field 3 = Wire and
            ' field 9 = Power with the rest null gives "12_5_Wire_Power" followed by twelve
            ' underscores.
            str1 = rsest.Fields(8).Value _
               & "_" & rsest.Fields(0).Value _
               & "_" & str3 _
               & "_" & rsest.Fields(9).Value _
               & "_" & strc _
               & "_" & strd _
               & "_" & str2 _
               & "_" & stre _
               & "_" & strg _
               & "_" & strf
            ' Exiting here leaves rsest on the matched row for the caller.
            If str1 = stra Then Exit Sub
            rsest.MoveNext()
        Loop
    End Sub
    ''' <summary>
    ''' Same search as findmatch, but the rows are ordered by SectionNumber, SubSectionNumber and
    ''' subtag without Tag, which only changes which row is met first when several rows share a key.
    ''' </summary>
    Private Sub findmatch_ordersubtag()

        str1 = nodeselected.Text
        stra = nodeselected.Name
        intx = Len(stra)
        c = 1
        X = 0
        strc = ""
        Do Until c = Nothing

            X = X + 1
            strb = VB.Left(stra, X)
            strx = VB.Right(strb, 1)

            If (strx = "_") Then

                c = Nothing
            Else

                strc = strc & strx

            End If
        Loop
        ' Here the prefix is converted by assignment to intx rather than by CLng before it is
        ' placed in the SQL.
        intx = strc
        If (dbestconn.State = ADODB.ObjectStateEnum.adStateClosed) Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If

        If rsest.State = 1 Then
            rsest.Close()
        End If
        rsest.Open("select * from items where SectionNumber = " & intx & " Order By  SectionNumber, SubSectionNumber, subtag", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rsest.MoveFirst()
        Do While rsest.EOF = False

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
            str1 = rsest.Fields(8).Value _
               & "_" & rsest.Fields(0).Value _
               & "_" & str3 _
               & "_" & rsest.Fields(9).Value _
               & "_" & strc _
               & "_" & strd _
               & "_" & str2 _
               & "_" & stre _
               & "_" & strg _
               & "_" & strf
            If str1 = stra Then Exit Sub
            rsest.MoveNext()
        Loop
    End Sub

    ''' <summary>
    ''' Loads the detail panel for the clicked node by dispatching on the prefix of its Tag:
    ''' category, group, subcategory or part. Each branch fills datasrcstr from the current rsest
    ''' row and copies fields 8 and 9 into Text1 and SectionName.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect


        If e.Node Is Nothing Then

            Exit Sub

        End If
        sourcenode1 = e.Node


        cleartext()
        nodeselected1 = e.Node
        nodex1 = e.Node

        If VB.Left(e.Node.Tag, 3) = "mdb" Then

        End If


        ' Keeps one category expanded at a time: the previously selected node is collapsed before
        ' the new one opens, and the first category selected just records itself in prevnode1.
        If VB.Left(e.Node.Tag, 8) = "category" Then
            ' From here on, errors go to label 3, where error 91 restarts at label 0.
            On Error GoTo 3

            If prevnode1 Is Nothing Then
                prevnode1 = e.Node

            End If


            If prevnode1 IsNot e.Node Then
                prevnode1.Collapse()
            End If

        Else
            ' Tags that are not categories skip the category loader and are tested in turn from
            ' label 1.
            GoTo 1
        End If
0:
        nodex1 = e.Node

        prevnode1 = e.Node


        open_category(nodex1.Tag)
        ' ReDim gives Count + 1 slots; nulls are stored as 0, so a null field shows as "0" in any
        ' box filled from datasrcstr.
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
        Me.SectionName.Text = datasrcstr(9)

        close_rsest()
        Exit Sub



1:
        ' A group shows its section fields, and its own caption in TextBox1 when field 16 of the
        ' opened row is present; Text2 is always emptied.
        If VB.Left(nodex1.Tag, 5) = "group" Then
            On Error GoTo 3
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

            Me.SectionName.Text = datasrcstr(9)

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
            Exit Sub
        End If

        If VB.Left(nodex1.Tag, 11) = "subcategory" Then
            On Error GoTo 3
            Dim parentNode As System.Windows.Forms.TreeNode
            parentNode = nodex1.Parent
            ' The loader depends on the parent: under a category the subcategory Tag opens the
            ' rows directly, and under a group the group is opened first and the subcategory is
            ' then located from the node itself.
            If VB.Left(parentNode.Tag, 8) = "category" Then
                open_subcategory(nodex1.Tag)
            ElseIf VB.Left(parentNode.Tag, 5) = "group" Then
                open_group(parentNode.Tag)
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

            Me.SectionName.Text = datasrcstr(9)
            ' Unlike the group branch, which shows the node caption, a subcategory shows field 17
            ' when field 16 is present.
            If Not IsDBNull(rsest.Fields(16).Value) Then
                TextBox1.Text = rsest.Fields(17).Value
            Else
                TextBox1.Text = ""
            End If

            ' Text2 comes from datasrcstr, so a null field 14 shows "0" here, whereas the part
            ' branch leaves Text2 empty in that case.
            Text2.Text = datasrcstr(14)

            close_rsest()
            nodex1.EnsureVisible()
            close_rsest()
            nodex1.Expand()
            Exit Sub
        End If


        If VB.Left(nodex1.Tag, 4) = "part" Then
            On Error GoTo 3

            ' get_node_key runs before the scan so that node_key is ready for the comparison
            ' below; open_category then loads the candidate rows.
            get_node_key(nodex1.Tag)

            open_category(nodex1.Tag)

            rsest.MoveFirst()
            Do Until rsest.EOF
                ' Rows with a null field 3 are skipped, so unlike in findmatch no blank stands in
                ' for it in the key.
                If IsDBNull(rsest.Fields(3).Value) Then

                Else

                    ' Fields 16, 17 and 18 are checked one by one here, and each becomes "_" on
                    ' its own when null.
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

                    stra = rsest.Fields(8).Value _
                   & "_" & rsest.Fields(0).Value _
                   & "_" & rsest.Fields(3).Value _
                   & "_" & rsest.Fields(9).Value _
                   & "_" & strc _
                   & "_" & strd _
                   & "_" & str2 _
                   & "_" & stre _
                   & "_" & strg _
                   & "_" & strf


                    If node_key = stra Then ' found this record

                        ' Copies the matched row, with nulls as 0, before the boxes are filled
                        ' from it.
                        For a1 = 0 To rsest.Fields.Count - 1
                            If IsDBNull(rsest.Fields(a1).Value) Then
                                datasrcstr(a1) = 0
                            Else
                                datasrcstr(a1) = rsest.Fields(a1).Value
                            End If
                        Next

                        txtMfr(1).Text = datasrcstr(1)
                        txtCatalogno(1).Text = datasrcstr(2)
                        txtDescription(1).Text = datasrcstr(3)
                        txtUnit(1).Text = datasrcstr(4)
                        txtMatcost(1).Text = datasrcstr(5)
                        txtLabrate(1).Text = datasrcstr(6)
                        txtTax(1).Text = datasrcstr(7)
                        Text1.Text = datasrcstr(8)


                        Me.SectionName.Text = datasrcstr(9)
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

                        ' The marked-up cost appears only when both markup and material cost are
                        ' neither empty nor "0": a cost of 40 with a markup of 25 gives 40 + 40 *
                        ' 0.25 = 50. A markup with no cost leaves the pair hidden, as cleartext
                        ' set it.
                        If (txtmarkup(1).Text <> "") And (txtmarkup(1).Text <> "0") Then
                            If (txtMatcost(1).Text <> "") And (txtMatcost(1).Text <> "0") Then

                                TextBox2.Visible = True
                                Label22.Visible = True
                                TextBox2.Text = CDbl(txtMatcost(1).Text) + (CDbl(txtMatcost(1).Text) * (CDbl(txtmarkup(1).Text) / 100))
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
                        Exit Sub

                    End If

                End If
                ' If no row's key equals node_key, the loop reaches EOF and the panel stays
                ' cleared.
                rsest.MoveNext()
            Loop

        End If

2:
        Exit Sub
3:
        ' Handler for every branch: it resets the cursor, sends error 91 (object variable not set)
        ' to label 0 so the node loads as a category, and resumes after the failing statement on
        ' error 35601. Any other error is shown and ends the handler at label 2.
        Me.Cursor = Cursors.Default
        Select Case Err.Number
            Case 91
                GoTo 0
            Case 35601
                Resume Next
        End Select
        MsgBox(Err.Description)
        Resume 2

    End Sub

End Class
