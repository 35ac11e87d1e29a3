' The form opens an estimate data source the user picks and shows its records as a tree of
' categories and subcategories. It lets the user insert blank "space" rows into that tree. On load
' it reads the tree font from a defaults database, asks for the data source, adds a first record
' when the table is empty, then builds the tree. AddSpace works through shared variables
' (nodeselected1, nodex1, node_key, rsest and scratch strings and integers) that helpers such as
' get_node_key and open_rsestSql set or use, so each helper must run before its result is read.
' Node tags hold a type prefix, "~", then an underscore-joined key that ties the node to its
' record.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports ADODB
Partial Friend Class TreeView2form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walker node that AddSpace reuses for each of its child scans.
    ''' </summary>
    Private nd1a As System.Windows.Forms.TreeNode
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Frame2 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents txtCatalogno As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtDescription As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtLabrate As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtMatcost As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray

    ''' <summary>
    ''' Adds a blank record under the selected category or subcategory, plus a matching empty node
    ''' tagged "space~key", then selects that node; a refused add beeps three times and changes
    ''' nothing.
    ''' </summary>
    Private Sub AddSpace()

        nodeselected1 = TreeView3.SelectedNode
        nodex1 = nodeselected1

        ' A node whose tag starts with "mdb" gets no space.
        If VB.Left(nodeselected1.Tag, 3) = "mdb" Then Exit Sub

        str1 = VB.Left(nodex1.Tag, 4)
        ' Part and space nodes are leaves, so the space goes into their parent, while the section
        ' number below still comes from the selected node's own key.
        If str1 = "part" Or str1 = "spac" Then
            nodex1 = nodex1.Parent
        End If

        str1 = nodex1.Tag

        get_node_key(nodeselected1.Tag)

        stra = node_key
        intx = Len(stra)
        c = 1
        inty = 0
        strc = ""
        ' Copies characters up to the first underscore: key "3_12_ _Walls" gives SectionNumber
        ' "3".
        Do While c

            inty = inty + 1
            strb = VB.Left(stra, inty)
            strx = VB.Right(strb, 1)

            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop

        SectionNumber = strc

        Dim catposition, maxcategory, catx As Short

        If VB.Left(str1, 8) = "category" Then

            nd1a = nodex1
            nd1a = nd1a.FirstNode()

            ' Refuses when any subcategory child directly follows a space node, so a category
            ' holds at most one space ahead of its subcategories.
            Do While Not (nd1a Is Nothing)

                If VB.Left(nd1a.Tag, 11) = "subcategory" Then
                    If Not (nd1a.PrevNode Is Nothing) AndAlso VB.Left(nd1a.PrevNode.Tag, 5) = "space" Then

                        Beep()
                        Beep()
                        Beep()
                        Exit Sub


                    End If
                End If

                nd1a = nd1a.NextNode()

            Loop


            nd1a = nodeselected1

            ' With no records there is nothing to number from, so the add is dropped.
            open_rsestSql()
            a = rsest.RecordCount

            '---------------------------------
            'check for no matching records
            '---------------------------------
            If a = 0 Then
                close_rsest()
                Exit Sub
            End If

            ' Seeds with the last row's value, then scans every row for the largest field 0; ids
            ' 4, 9 and 7 give 9, so the new row gets 10.
            rsest.MoveLast()
            maxcategory = rsest.Fields(0).Value
            rsest.MoveFirst()

            Do Until rsest.EOF
                catx = rsest.Fields(0).Value
                If catx > maxcategory Then
                    maxcategory = catx
                End If
                rsest.MoveNext()
            Loop




            ' The new row takes the selected node's text as its section name in field 9.
            strx = nodeselected1.Text
            inta = rsest.Fields.Count
            rsest.AddNew()
            rsest.Fields(0).Value = maxcategory + 1
            rsest.Fields(8).Value = SectionNumber
            rsest.Fields(9).Value = strx


            rsest.Update()

            ' Builds the node key in the form section_id_ _name plus six underscores, for example
            ' "3_10_ _Walls______".
            stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & " _" & rsest.Fields(9).Value & "______"

            NewNode = nodex1.Nodes.Add(" ")
            nd1a = nodex1

            Dim spaceTag As String = "space~" & stra

            ' The two counts differ only when some child has children of its own; the new node is
            ' then moved from the end to just before the first subcategory child, keeping spaces
            ' above subcategories.
            If Not (nd1a.GetNodeCount(False) = nd1a.GetNodeCount(True)) Then

                NewNode.Remove()


                nodea1 = nd1a
                nd1a = nd1a.FirstNode()

                Do While Not (nd1a Is Nothing)

                    If VB.Left(nd1a.Tag, 11) = "subcategory" Then
                        intx = nd1a.Index
                        nodea1.Nodes.Insert(intx, NewNode)
                        Exit Do
                    End If

                    nd1a = nd1a.NextNode()

                Loop

            End If


            ' The tag is set after the node is placed, so it follows the node whichever path ran.
            NewNode.Tag = spaceTag
            nodex1 = NewNode
            nodeselected1 = NewNode
            TreeView3.SelectedNode = nodex1

            close_rsest()

        ElseIf VB.Left(str1, 11) = "subcategory" Then

            nd1a = nodex1
            ' Refuses when the subcategory already ends with a space, so two spaces never stack at
            ' its end.
            If Not (nd1a.LastNode Is Nothing) AndAlso VB.Left(nd1a.LastNode.Tag, 5) = "space" Then

                Beep()
                Beep()
                Beep()
                Exit Sub

            End If

            nd1a = nodex1

            ' The subcategory's key is matched against fields 8, 9, 13 and 14 joined by
            ' underscores; the matching record's field 15 gives its position.
            get_node_key(nd1a.Tag)

            strb = node_key

            open_rsestSql()
            a = rsest.RecordCount

            '---------------------------------
            'check for no matching records
            '---------------------------------
            If a = 0 Then
                close_rsest()
                Exit Sub
            End If

            rsest.MoveLast()
            maxcategory = rsest.Fields(0).Value
            rsest.MoveFirst()

            Do Until rsest.EOF
                catx = rsest.Fields(0).Value
                If catx > maxcategory Then
                    maxcategory = catx
                End If
                rsest.MoveNext()
            Loop

            rsest.MoveFirst()


            Do Until rsest.EOF

                strc = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & rsest.Fields(14).Value


                If strb = strc Then
                    catposition = rsest.Fields(15).Value
                End If

                rsest.MoveNext()

            Loop

            ' catposition starts at 0 as a Short, so with no match or a zero position it becomes 1
            ' and the new row gets position 2.
            If catposition = 0 Then
                catposition = 1
            End If

            get_node_key(nodeselected1.Tag)
            stra = node_key

            intx = Len(stra)
            c = 1
            inty = 0
            strc = ""
            Do While c

                inty = inty + 1
                strb = VB.Left(stra, inty)
                strx = VB.Right(strb, 1)

                If strx = "_" Then
                    c = 0
                Else
                    strc = strc & strx
                End If
            Loop

            ' The subsection's own key (section_name_number_name) gives its number and name,
            ' whichever node inside it is selected.
            stra = VB.Mid(nodex1.Tag, VB.InStrRev(nodex1.Tag, "~") + 1)
            ' For the key "3_Walls_2_Framing" this gives the name "Framing" and, after the last
            ' part is cut off, the number "2".
            subsectionName = VB.Mid(stra, VB.InStrRev(stra, "_") + 1)
            stra = VB.Left(stra, VB.InStrRev(stra, "_") - 1)
            subsectionNumber = VB.Mid(stra, VB.InStrRev(stra, "_") + 1)


            inta = rsest.Fields.Count
            rsest.AddNew()
            rsest.Fields(0).Value = maxcategory + 1
            rsest.Fields(8).Value = strc
            ' The section name comes from the parent category's text, not from the record found
            ' above.
            rsest.Fields(9).Value = nodex1.Parent.Text
            rsest.Fields(13).Value = subsectionNumber
            rsest.Fields(14).Value = subsectionName
            rsest.Fields(15).Value = catposition + 1
            rsest.Update()

            NewNode = nodex1.Nodes.Add(" ")
            str3 = " "

            ' Key layout: section_id_ _sectionname_subnumber_subname_position, for example "3_11_
            ' _Walls_2_Framing_5".
            stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value _
                & "_" & rsest.Fields(14).Value & "_" & rsest.Fields(15).Value

            NewNode.Tag = "space~" & stra
            nodex1 = NewNode
            nodeselected1 = NewNode
            TreeView3.SelectedNode = nodex1
            close_rsest()
        End If

        ' Both branches end here: the detail boxes are cleared and the label is refreshed from a
        ' full record count.
        cleartext()

        open_rsest()
        intx = rsest.RecordCount
        Label6.Text = CStr(intx) & " Items In DataSource"
        close_rsest()

        TreeView3.SelectedNode.EnsureVisible()
    End Sub

    Private Sub CloseButton_Click()
        Me.Close()
    End Sub

    Private Sub AddSpaceButton_Click()
        AddSpace()
    End Sub

    ''' <summary>
    ''' Rebuilds by re-running the load handler, which asks for the data source again.
    ''' </summary>
    Private Sub CancelCommand_Click()
        Frame2(0).Visible = True
        TreeView3.Nodes.Clear()
        TreeView2_Load(Me, New System.EventArgs())
    End Sub

    Private Sub CmdExit_Click()
        Me.Close()
    End Sub

    Private Sub DeleteSection_Click()
        delete_sub()
    End Sub

    ''' <summary>
    ''' Runs when the form loads: it sets the font, asks for the data source, adds a seed record if
    ''' needed, then fills the tree.
    ''' </summary>
    Private Sub TreeView2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Cursor = System.Windows.Forms.Cursors.WaitCursor

        mnuGroupRevisions.Visible = False

        ms_open = False
        db_open = True
        Timer1.Enabled = False
        Timer1.Interval = 100
        TreeView3.HotTracking = True

        stra = app_path

        ' From here to the later error handler, failures pass silently unless a step checks Err
        ' itself.
        On Error Resume Next

        openstring = "data Source=" & app_path & "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"

        dftdbconn.Open(dftprovstring & openstring)

        ' Only this error code from opening the defaults database stops the program; End quits
        ' without further cleanup.
        If Err.Number = (-2147467259) Then

            MsgBox("Unable To Find Installed Files!" & vbCrLf & vbCrLf & "Please Reinstall Contoso Suite" & vbCrLf & vbCrLf & "Be Sure To Install To The Default Directory")
            Err.Clear()
            End
        End If

        ' The first row of the fonts table gives the tree's font name in field 0 and its size in
        ' field 1.
        dftrs.Open("select * from [fonts]", dftdbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

        stra = dftrs.Fields(0).Value
        X = dftrs.Fields(1).Value

        TreeView3.Font = VB6.FontChangeName(TreeView3.Font, stra)
        TreeView3.Font = VB6.FontChangeSize(TreeView3.Font, X)

        dftrs.Close()
        dftdbconn.Close()

        ' The detail boxes are read-only, so this form shows the structure but edits no item text.
        Text1.ReadOnly = True
        txtSectionName(1).ReadOnly = True
        Text2.ReadOnly = True
        txtDescription(1).ReadOnly = True
        txtUnit(1).ReadOnly = True
        txtMatcost(1).ReadOnly = True
        txtLabrate(1).ReadOnly = True
        txtTax(1).ReadOnly = True
        txtmarkup(1).ReadOnly = True
        txtMfr(1).ReadOnly = True
        txtCatalogno(1).ReadOnly = True
        cleartext()

        OpenFileDialog1.Title = "Select Default DataSource"
        OpenFileDialog1.InitialDirectory = app_path
        OpenFileDialog1.Filter = "DataSource Files|*.est"
        OpenFileDialog1.FileName = ""
        ' The dialog's result is not checked; an empty FileName is treated as a cancel.
        OpenFileDialog1.ShowDialog() 'Display the dialog
        'If a valid file name was selected 
        If OpenFileDialog1.FileName <> "" Then
            strFullPathName = OpenFileDialog1.FileName
            get_filename(strFullPathName)  'Will strip out the file name
            connstring = "provider=microsoft.jet.oledb.4.0; data SOURCE=" & strFullPathName

            SaveDataSource(strFullPathName, strFileName)
        Else
            cancelled = True
            ' Close does not leave this sub, so the steps below still run; it waits until the
            ' window, which the load runs while making, is made.
            BeginInvoke(New MethodInvoker(AddressOf Close))
        End If

        TreeView3.Nodes.Clear()

        Frame2(0).Text = datasrc
        Frame2(1).Text = "details"

        open_rsest_2()
        ' State 0 is ADODB's closed state, meaning the source did not open; closing is deferred
        ' the same way as above.
        If rsest.State = 0 Then
            cancelled = True
            BeginInvoke(New MethodInvoker(AddressOf Close))
        End If

        '----------------------------
        'new records are allowed
        'fill in the default data
        '----------------------------
        If rsest.BOF Then

            rsest.AddNew()

            'idest
            rsest.Fields(0).Value = "1"

            'objectname
            rsest.Fields(3).Value = "Item1"

            'enumber
            rsest.Fields(8).Value = "1"

            'esection
            rsest.Fields(9).Value = "Section/Catagory" & CStr(1)

            rsest.Update()

        End If

        intx = rsest.RecordCount

        Label6.Text = CStr(intx) & " Items In DataSource"

        ' From here on, error 35601 resumes at the next step and any other error closes the form
        ' once loading ends.
        On Error GoTo L0

        load_categorys()
        TreeView3.Focus()

        Cursor = System.Windows.Forms.Cursors.Default

        Exit Sub


L0:
        Select Case Err.Number

            Case 35601
                ' already exists so just skip
                Resume Next

        End Select

        ' The close is queued rather than called, since the load runs while the window is still
        ' being made.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))


    End Sub
    ''' <summary>
    ''' Opening this menu runs its click action at once, so the menu acts as a command.
    ''' </summary>
    Public Sub mnuAddItem_Popup(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuAddItem.Popup

        mnuAddItem_Click(eventSender, eventArgs)

    End Sub
    Public Sub mnuAddItem_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuAddItem.Click, MenuItem5.Click
        AddItemSub()
    End Sub
    Public Sub mnuAddSection_Popup(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuAddSection.Popup

        mnuAddSection_Click(eventSender, eventArgs)

    End Sub
    Public Sub mnuAddSection_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuAddSection.Click, MenuItem1.Click
        AddCat()
    End Sub
    ''' <summary>
    ''' As with the other popups, opening this menu adds a space straight away.
    ''' </summary>
    Public Sub mnuaddspace_Popup(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuAddSpace.Popup
        mnuaddspace_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuaddspace_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuAddSpace.Click, MenuItem7.Click
        AddSpace()
    End Sub
End Class
