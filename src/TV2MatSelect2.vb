' Backs a category-and-item picker form. load_categorys fills the tree with one node per section
' read from the estimate database, and the return handler hides the form and gives focus back to
' the estimate grid. The find routines split the selected node's Name, an underscore-joined key,
' into its parts. They then walk the shared rsest recordset until a record rebuilds the same key,
' leaving the cursor on that record. Everything passes through form- or module-level variables
' (nodeselected, rsest, stra, strc, the section fields), so nodeselected must be set first, and
' each call overwrites what the last one left.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class TV2MatSelect2
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Splits a four-part name such as "3_Wire_2_Cu" into Section_Number 3, section_Name "Wire",
	''' subsectionNumber 2 and subsectionName "Cu", then looks for the matching record. The loops
	''' stop only on an underscore, so the name is expected to hold three.
	''' </summary>
	Private Sub findsubcatmatch()


        str1 = nodeselected.Text
        stra = nodeselected.Name

        '     Parse the descriptor contained in the nodeselected.name variable
        '     Find the underline characters.
        stra = nodeselected.Name
        intx = Len(stra)
        a = 1
        c = 1
        x = 0
        strc = ""


        ' Scans from the right. x counts characters from the end and a keeps pace with it, so at
        ' the last underscore Right(stra, a - 1) is the text after it. For "3_Wire_2_Cu" the
        ' underscore is found at x = 3, giving "Cu", and a ends at 4.
        Do While c <> 0
            x = x + 1
            strb = VB.Right(stra, x)
            strx = VB.Left(strb, 1)

            If strx = "_" Then
                c = 0
                strc = VB.Right(stra, a - 1)
            End If
            a = a + 1
        Loop
        subsectionName = strc
        ' Drops the trailing part and its underscore: Left(stra, 11 - 4 + 1) keeps "3_Wire_2" for
        ' the next scan.
        stra = VB.Left(stra, intx - a + 1)

        x = 0
        c = 1
        a = 1

        Do While c <> 0
            x = x + 1
            strb = VB.Right(stra, x)
            strx = VB.Left(strb, 1)

            If strx = "_" Then
                c = 0
                strc = VB.Right(stra, a - 1)
            End If

            a = a + 1
        Loop

        ' CShort raises an error if the part between the last two underscores is not numeric.
        subsectionNumber = CShort(strc)

        ' Rescans the full name from the left. The characters before the first underscore form the
        ' section number, and x ends on that underscore's position.
        stra = nodeselected.Name
        intx = Len(stra)
        c = 1
        x = 0
        strc = ""

        '        Identify the first  2 numbers
        Do While c <> 0
            x = x + 1
            strb = VB.Left(stra, x)
            strx = VB.Right(strb, 1)

            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop
        Section_Number = CShort(strc)

        '    The next step is to find the first word occurring after the section number and underline
        strx = VB.Right(stra, intx - x)
        c = 1
        x = 0
        str1 = ""


        ' strx now holds the name after the first underscore ("Wire_2_Cu"), so this collects the
        ' section name up to the next underscore.
        Do While c <> 0
            x = x + 1
            strb = VB.Left(strx, x)
            str2 = VB.Right(strb, 1)

            If str2 = "_" Then
                c = 0
            Else
                str1 = str1 & str2
            End If
        Loop

        strx = str1
        section_Name = strx

        nd = nodeselected

        'Check to see if both the section_name and the Section_nubmer variable occur together.


        open_rsestSql()
        ' Rebuilds the key from the parsed parts, to compare with each record's fields 8, 9, 13
        ' and 14.
        stra = Section_Number & "_" & section_Name & "_" & subsectionNumber & "_" & subsectionName
        Do While Not rsest.EOF
            If Not IsDBNull(rsest.Fields(13).Value) Then
                strc = rsest.Fields(13).Value
            Else
                ' A null subsection field becomes "_", so the record's key holds a doubled
                ' underscore and matches only a name written the same way.
                strc = "_"
            End If

            If Not IsDBNull(rsest.Fields(14).Value) Then
                strd = rsest.Fields(14).Value
            Else
                strd = "_"
            End If

            nodekey = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd
            ' On a match, rsest is left on that record; with no match the loop runs to EOF.
            If nodekey = stra Then Exit Sub
            rsest.MoveNext()
        Loop


    End Sub
    ''' <summary>
    ''' Splits the name at its first underscore. strc gets the leading section number and strx the
    ''' rest, so "3_Wire" gives "3" and "Wire". The results stay only in the shared variables.
    ''' </summary>
    Private Sub findcat()


        str1 = nodeselected.Text
        stra = nodeselected.Name

        intx = Len(stra)
        c = 1
        x = 0
        strc = ""

        Do While c <> 0
            x = x + 1
            strb = VB.Left(stra, x)
            strx = VB.Right(strb, 1)

            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop

        inta = Len(strc)
        ' The tail length is the total length minus the number and one underscore: 6 - (1 + 1) = 4
        ' for "3_Wire".
        x = intx - (inta + 1)
        strx = VB.Right(stra, x)

    End Sub
    ''' <summary>
    ''' Finds the record for an item node. It reads the section number before the first underscore,
    ''' queries that section's items, and compares each record's ten-part key with the full node
    ''' name.
    ''' </summary>
    Private Sub findmatch()


        str1 = nodeselected.Text
        stra = nodeselected.Name

        intx = Len(stra)
        c = 1
        x = 0
        strc = ""

        Do While c <> 0
            x = x + 1
            strb = VB.Left(stra, x)
            strx = VB.Right(strb, 1)

            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop
        ' A State of 0 means the connection is closed, and 1 that the recordset is open. The
        ' recordset is closed first because an open ADODB recordset cannot be opened again.
        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then rsest.Close()
        ' strc holds the section number only up to this query; below it is reused for field 13.
        rsest.Open("select * from items where SectionNumber = " & CInt(strc) & " Order By  SectionNumber, Tag, SubSectionNumber, subtag", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rsest.MoveFirst()

        Do While Not rsest.EOF
            '    Now load up the entire recordset nodekey string and check each record for a match
            '3/29/2018
            If IsDBNull(rsest.Fields(3).Value) Then
                ' A null field 3 becomes a single space while other null fields become "_", so the
                ' node name must have been built with the same substitutions to match.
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


            ' Fields 17 and 18 are read only when field 16 is not null; otherwise all three become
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


            ' The key joins fields 8, 0, 3, 9, 13, 14, 15, 16, 17 and 18 with underscores.
            str1 = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf

            '3/29/2018 END
            If str1 = stra Then Exit Sub

            rsest.MoveNext()
        Loop


    End Sub
    ''' <summary>
    ''' Same search as findmatch, but the section number is kept in intx and the records are ordered
    ''' without Tag. Among records with equal keys, the one reached first can therefore differ.
    ''' </summary>
    Private Sub findmatch_ordersubtag()


        str1 = nodeselected.Text
        '    Get the nodeselected.name and find the section number
        stra = nodeselected.Name

        intx = Len(stra)
        c = 1
        x = 0
        strc = ""

        Do While c <> 0
            x = x + 1
            strb = VB.Left(stra, x)
            strx = VB.Right(strb, 1)

            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop

        intx = CShort(strc)
        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then rsest.Close()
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

            str1 = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf

            If str1 = stra Then Exit Sub
            rsest.MoveNext()
        Loop


    End Sub
    ''' <summary>
    ''' Empties the item detail boxes and hides TextBox2 with Label22. load_categorys calls it after
    ''' disabling the same boxes.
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
    ''' Rebuilds the whole tree. It applies the stored font, resets the detail boxes, opens rsest,
    ''' and adds one child under a root node for each run of records sharing field 8.
    ''' </summary>
    Public Sub load_categorys()
        Dim inta As Integer

        TreeView1.Nodes.Clear()
        TreeView1.HotTracking = True
        stra = app_path
        ' This stays in force for the rest of the sub, so a failed font read is skipped and the
        ' tree still loads. Only a data source that fails to open is shown, and the load stops there.
        On Error Resume Next
        openstring = "data Source=" & app_path & "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring & openstring)
        ' Only this error code is treated as missing files: the message is shown and End stops the
        ' application.
        If Err.Number = -2147467259 Then
            MsgBox("Unable To Find Installed Files!" & vbNewLine & vbNewLine & "Please Reinstall Contoso Suite" & vbNewLine & vbNewLine & "Be Sure To Install To The Default Directory")
            Err.Clear()
            End
        End If
        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' The first row of the fonts table supplies the tree's font name (field 0) and size (field
        ' 1).
        stra = dftrs.Fields(0).Value
        X = dftrs.Fields(1).Value

        TreeView1.Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeName(TreeView1.Font, stra)
        TreeView1.Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeSize(TreeView1.Font, X)

dontrun: 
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

        Call cleartext()

        Err.Clear()
        ' Err is cleared first so the check below sees only a failure from opening rsest.
        open_rsest_2()
        If Err.Number <> 0 Then
            MsgBox(Err.Description & "  " & CStr(Err.Number), MsgBoxStyle.OkOnly, "Contoso Suite")
            Exit Sub
        End If

        ' BOF right after opening means there are no records. One default category and item is
        ' written so the tree has a node to show.
        If rsest.BOF Then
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
        'cat
        nodedb1 = TreeView1.Nodes.Add(datasrc)
        nodedb1.Tag = "mdb"

        inta = nodedb1.Index
        rsest.MoveFirst()

        ' strb holds the field 8 value of the group being skipped. Grouping compares neighbouring
        ' records only, so records must arrive sorted by field 8 for each section to appear once.
        strb = rsest.Fields(8).Value

        Do Until rsest.EOF
            stry = rsest.Fields(9).Value
            strx = rsest.Fields(8).Value
            stra = strx & "_" & stry

            ' Example: field 8 values 1, 1, 2 with field 9 "A", "A", "B" give two nodes, "A"
            ' tagged "category~1_A" and "B" tagged "category~2_B".
            nodex1 = nodedb1.Nodes.Add(rsest.Fields(9).Value)
            nodex1.Tag = "category~" & stra
            ' The placeholder child lets the tree show the category as expandable.
            nodea1 = nodex1.Nodes.Add("item")
            rsest.MoveNext()

            ' Skips the rest of the current group and stops on the first record of the next one,
            ' which the outer loop then adds.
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
    End Sub 'load_categorys
    Private Sub TV2MatSelect2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The category last opened belonged to an earlier picker's tree.
        prevnode1 = Nothing
        load_categorys()
    End Sub
    ''' <summary>
    ''' Hides the picker and returns to the estimate grid with its selected row current and on top.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click, ToolStripMenuItem1.Click, mnuEstReturn.Click
        Me.Visible = False
        ' RowSel is read before Row is set, so the grid returns to the row where the user's
        ' selection ends and scrolls it to the top.
        currow = EstimateViewEditForm2.MSHFlexGrid2.RowSel
        EstimateViewEditForm2.MSHFlexGrid2.Row = currow
        EstimateViewEditForm2.MSHFlexGrid2.TopRow = currow
        EstimateViewEditForm2.MSHFlexGrid2.Focus()
        ' CellBackColor applies to the current cell, so this colours the cell in the row just made
        ' current.
        EstimateViewEditForm2.MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
        EstimateViewEditForm2.BringToFront()
    End Sub
End Class
