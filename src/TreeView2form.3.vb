' Parses the underscore-separated keys of tree nodes into section and subsection parts and finds
' the matching rows of the items table. It also applies bulk edits chosen from the form's menus.
' Form-level fields such as stra, strc, Section_Number, subsectionNumber, nd1a and nodekey carry
' results between these helpers and their callers. Most routines share the ADO connection
' dbestconn and the recordset rsest, and the find routines can exit leaving rsest open on the
' matched row. Each menu's Popup handler forwards to its Click handler. The price and tax
' revisions act on a category or subcategory node only after GroupModificationForm returns without
' cancelling.
Option Strict Off
Option Explicit On
Imports ADODB
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class TreeView2form
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Splits the selected node's key into section number, section name, subsection number and
    ''' subsection name, then searches that section's items for the row whose fields compose the
    ''' same key.
    ''' </summary>
    Private Sub findsubcatmatch()
        ' get_node_key fills node_key from the tag. Every scan below needs an underscore in the
        ' key to stop.
        get_node_key(nodeselected1.Tag)
        stra = node_key
        intx = Len(stra)
        a = 1
        c = 1
        inty = 0
        strc = ""
        ' Scans backward one character at a time until it reaches the last underscore. For
        ' "3_Walls_2_Framing", the underscore is hit at inty = 8 with a = 8, so strc = Right(key,
        ' 7) = "Framing".
        Do While c <> 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = Microsoft.VisualBasic.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, a - 1)
            End If
            a = a + 1
        Loop
        subsectionName = strc
        ' The counter a ends one past inty, so this keeps intx - inty characters. In the example
        ' that is Left(key, 9) = "3_Walls_2", which drops the last underscore and the segment
        ' after it.
        stra = Microsoft.VisualBasic.Left(stra, intx - a + 1)
        inty = 0
        c = 1
        b = 1
        ' Repeats the backward scan on the shortened key, using b as its own counter. "3_Walls_2"
        ' yields "2" as the subsection number.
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
        subsectionNumber = strc
        stra = node_key
        intx = Len(stra)
        c = 1
        inty = 0
        strc = ""
        ' section number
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
        ' CShort raises an error if the first segment is not numeric.
        Section_Number = CShort(strc)
        ' inty is the position of the first underscore, so this keeps everything after it. For the
        ' example that is Right(key, 17 - 2) = "Walls_2_Framing", whose first segment becomes the
        ' section name.
        strx = Microsoft.VisualBasic.Right(stra, intx - inty)
        c = 1
        inty = 0
        strz = ""
        ' build section name
        Do While c <> 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Left(strx, inty)
            str2 = Microsoft.VisualBasic.Right(strb, 1)
            If str2 = "_" Then
                c = 0
            Else
                strz = strz & str2
            End If
        Loop
        section_Name = strz
        nd1a = nodeselected1
        ' Rebuilds the key in the same four-part shape that each items row is composed into below.
        stra = Section_Number & "_" & section_Name & "_" & subsectionNumber & "_" & subsectionName
        ' get node_key of this item
        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then rsest.Close()
        rsest.Open("select * from items where SectionNumber = " & Section_Number & " Order By SectionNumber,  SubSectionNumber,Tag,  subtag ", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        Do While rsest.EOF = False
            ' Null values in fields 13 and 14 are replaced with "_" so the composed key still has
            ' four parts.
            If Not IsDbNull(rsest.Fields(13).Value) Then
                strc = rsest.Fields(13).Value
            Else
                strc = "_"
            End If
            If Not IsDbNull(rsest.Fields(14).Value) Then
                strd = rsest.Fields(14).Value
            Else
                strd = "_"
            End If
            nodekey = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd
            ' On a match, nodekey is overwritten with field 3 and rsest stays open on that row. If
            ' nothing matches, nodekey keeps the last composed key and rsest is at EOF.
            If nodekey = stra Then
                nodekey = rsest.Fields(3).Value
                Exit Sub
            End If
            rsest.MoveNext()
        Loop
    End Sub
    ''' <summary>
    ''' Takes the first segment of node_key as it stands, without refreshing it from the tag. It
    ''' leaves the segment in strc and the rest of the key in strx.
    ''' </summary>
    Private Sub findcat()
        str1 = nodeselected1.Text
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
        ' For "3_Walls_2", inta = 1 and inty = 9 - 2 = 7, so strx = "Walls_2".
        inty = intx - (inta + 1)
        strx = Microsoft.VisualBasic.Right(stra, inty)
        'At this point we know the category code
        'and the tag
        'We can look up the value in the items table
    End Sub
    ''' <summary>
    ''' Finds the items row, within the key's section, for which get_string leaves str1 equal to the
    ''' full node key.
    ''' </summary>
    Private Sub findmatch(ByVal node_tag As String)
        get_node_key(node_tag)
        stra = node_key
        intx = Len(stra)
        c = 1
        ' intx is reused here as the scan counter, so the key length stored just above is
        ' discarded.
        intx = 0
        strc = ""
        Do While c <> 0
            intx = intx + 1
            strb = Microsoft.VisualBasic.Left(stra, intx)
            strx = Microsoft.VisualBasic.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop
        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then rsest.Close()
        ' Val turns the leading segment into the section number for the query.
        rsest.Open("select * from items where SectionNumber = " & Val(strc) & " Order By  SectionNumber, Tag, SubSectionNumber, subtag", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        rsest.MoveFirst()
        Do While rsest.EOF = False
            get_string()
            ' On a match the sub exits with rsest open on that row. Otherwise the loop ends at
            ' EOF.
            If str1 = stra Then
                Exit Sub
            End If
            rsest.MoveNext()
        Loop
    End Sub
    ''' <summary>
    ''' Works from nd1a's tag. It takes the section number from the first segment, drops the last
    ''' segment, and reads the next two segments from the right as subsection name and number. It
    ''' then finds the matching row among that subsection's items.
    ''' </summary>
    Private Sub findmatch_ordersubtag()
        get_node_key(nd1a.Tag)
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
        Section_Number = CShort(strc)
        stra = node_key
        intx = Len(stra)
        a = 1
        c = 1
        inty = 0
        strc = ""
        ' This first backward scan only measures the last segment. Its strc value is overwritten
        ' by the next scan.
        Do While c <> 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = Microsoft.VisualBasic.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, a - 1)
            End If
            a = a + 1
        Loop
        stra = Microsoft.VisualBasic.Left(stra, intx - a + 1)
        ' find subsection name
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
            ' The counter a keeps growing across both scans, so intx - a + 1 below measures back
            ' from the full key length. For "3_Walls_2_Framing_Studs", a is 15 after this loop and
            ' the key is cut to Left(…, 9) = "3_Walls_2".
            a = a + 1
            b = b + 1
        Loop
        subsectionName = strc
        stra = Microsoft.VisualBasic.Left(stra, intx - a + 1)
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
        ' The third segment from the right must be numeric or CShort raises an error.
        subsectionNumber = CShort(strc)
        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then rsest.Close()
        rsest.Open("select * from items where SectionNumber = " & Section_Number & "  And SubSectionNumber = " & subsectionNumber & " Order By   SubSectionNumber,subtag", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        ' Restores the full key, since stra was trimmed during parsing, so it can be compared with
        ' each row's string.
        stra = node_key
        rsest.MoveFirst()
        ' The static cursor makes RecordCount available before the loop.
        X = rsest.RecordCount
        Do While rsest.EOF = False
            get_string()
            If str1 = stra Then
                ' Exit Do leaves rsest open and positioned on the matched row.
                Exit Do
            End If
            rsest.MoveNext()
        Loop
    End Sub
    ''' <summary>
    ''' Opening the menu runs the same action as clicking it.
    ''' </summary>
    Public Sub mnuMatPricing_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMatPricing.Popup
        mnuMatPricing_Click(eventSender, eventArgs)
    End Sub
    Public Sub mnuMatPricing_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMatPricing.Click
        ' Both prefixes are tested because a tag starting with "subcategory" does not start with
        ' "category". Any other node is ignored.
        If Microsoft.VisualBasic.Left(nodeselected1.Tag, 8) <> "category" And Microsoft.VisualBasic.Left(nodeselected1.Tag, 11) <> "subcategory" Then Exit Sub
        str4 = "MatPricing"
        ' cancelled is cleared before the dialog so that only a cancel during this dialog stops
        ' the revision.
        cancelled = False
        GroupModificationForm.ShowDialog()
        If cancelled Then Exit Sub
        nd1a = nodeselected1
        If Microsoft.VisualBasic.Left(nodeselected1.Tag, 8) = "category" Then
            nd1a = nodeselected1
            ' open_rsestSql supplies the rows for the category. MoveFirst is then called without
            ' an EOF check.
            open_rsestSql()
            rsest.MoveFirst()
            Do While rsest.EOF = False
                ' is this an item
                If IsDbNull(rsest.Fields(3).Value) = False AndAlso IsDbNull(rsest.Fields(5).Value) = False Then
                    ' increment mat cost
                    If MathOp = "ADD" Then
                        stra = rsest.Fields(8).Value & rsest.Fields(9).Value
                        ' Raises the material cost by a percentage: a cost of 200 with txtMCvaluee
                        ' 10 becomes 220, or 180 in the subtract branch. No Update is called, so
                        ' ADO commits each edit when MoveNext leaves the row.
                        rsest.Fields(5).Value = rsest.Fields(5).Value + (rsest.Fields(5).Value * (txtMCvaluee / 100))
                    Else
                        ' decrement mat cost
                        rsest.Fields(5).Value = rsest.Fields(5).Value - (rsest.Fields(5).Value * (txtMCvaluee / 100))
                    End If
                End If
                rsest.MoveNext()
            Loop
            'close recordsets
            rsest.Close()
            ' Both the recordset and the connection are closed after the edits.
            dbestconn.Close()
            Exit Sub


        End If
        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then rsest.Close()
        ' The query below uses Section_Number and subsectionNumber as they stand after
        ' findnumbers.
        findnumbers()
        rsest.Open("select * from items where SectionNumber = " & Section_Number & "  And SubSectionNumber = " & subsectionNumber & " Order By  subtag ", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        ' The EOF check avoids MoveFirst on an empty result.
        If rsest.EOF = False Then rsest.MoveFirst()
        Do While rsest.EOF = False
            'is this a subtotal
            If IsDbNull(rsest.Fields(3).Value) = False AndAlso IsDbNull(rsest.Fields(5).Value) = False Then
                If MathOp = "ADD" Then
                    stra = rsest.Fields(8).Value & rsest.Fields(9).Value
                    rsest.Fields(5).Value = rsest.Fields(5).Value + (rsest.Fields(5).Value * (txtMCvaluee / 100))
                Else
                    rsest.Fields(5).Value = rsest.Fields(5).Value - (rsest.Fields(5).Value * (txtMCvaluee / 100))
                End If
            End If
            rsest.MoveNext()
        Loop
        rsest.Close()

        dbestconn.Close()
    End Sub
    Public Sub mnuMediumFnts_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMediumFnts.Popup
        mnuMediumFnts_Click(eventSender, eventArgs)
    End Sub
    ''' <summary>
    ''' Saves "Small Fonts" at size 7 as the tree font in the default database, then applies it to
    ''' TreeView3.
    ''' </summary>
    Public Sub mnuMediumFnts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMediumFnts.Click
        stra = app_path
        'open default project dbase
        On Error Resume Next
        ' On Error Resume Next stays in effect for the rest of this handler, so any later failing
        ' call is skipped without notice.
        openstring = "data Source=" & app_path & "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring & openstring)
        ' On that error code the user sees a message and End terminates the whole program.
        If Err.Number = -2147467259 Then
            MsgBox("Unable To Find Installed Files!")
            Err.Clear()
            End
        End If

        ' Only the current row of the fonts table, the first row after opening, is written.
        dftrs.Open("select * from [fonts]", dftdbconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        dftrs.Fields(0).Value = "Small Fonts"
        dftrs.Fields(1).Value = 7
        dftrs.Update()
        dftrs.Close()
        dftdbconn.Close()
        TreeView3.Font = VB6.FontChangeName(TreeView3.Font, "Small Fonts")
        TreeView3.Font = VB6.FontChangeSize(TreeView3.Font, 7)
    End Sub
    Public Sub mnuSmallFnt_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSmallFnt.Popup
        mnuSmallFnt_Click(eventSender, eventArgs)
    End Sub
    ''' <summary>
    ''' Same as the medium-font handler except the saved and applied size is 6.
    ''' </summary>
    Public Sub mnuSmallFnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSmallFnt.Click
        stra = app_path
        'open default project dbase
        On Error Resume Next
        openstring = "data Source=" & app_path & "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring & openstring)
        If Err.Number = -2147467259 Then
            MsgBox("Unable To Find Installed Files!" _
                    & vbCrLf & vbCrLf _
                    & "Please Reinstall Fabrikam Suite" _
                    & vbCrLf & vbCrLf _
                    & "Be Sure To Install To The Default Directory")
            Err.Clear()
            End
        End If

        dftrs.Open("select * from [fonts]", dftdbconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        dftrs.Fields(0).Value = "Small Fonts"
        dftrs.Fields(1).Value = 6
        dftrs.Update()
        dftrs.Close()
        dftdbconn.Close()
        TreeView3.Font = VB6.FontChangeName(TreeView3.Font, "Small Fonts")
        TreeView3.Font = VB6.FontChangeSize(TreeView3.Font, 6)
    End Sub
    Public Sub mnutaxrevision_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnutaxrevision.Popup
        mnutaxrevision_Click(eventSender, eventArgs)
    End Sub
    Public Sub mnutaxrevision_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnutaxrevision.Click
        str4 = "Taxes"
        ' str4 is set before this check, so it changes even when the node is rejected.
        If Microsoft.VisualBasic.Left(nodeselected1.Tag, 8) <> "category" And Microsoft.VisualBasic.Left(nodeselected1.Tag, 11) <> "subcategory" Then Exit Sub
        cancelled = False
        GroupModificationForm.ShowDialog()
        If cancelled Then Exit Sub
        nd1a = nodeselected1
        If Microsoft.VisualBasic.Left(nodeselected1.Tag, 8) = "category" Then
            open_rsestSql()
            rsest.MoveFirst()
            Do While rsest.EOF = False
                If IsDbNull(rsest.Fields(3).Value) = False Then
                    ' Every row with a non-null field 3 gets the tax value. Unlike the price
                    ' revision, field 5 is not checked.
                    rsest.Fields(7).Value = txtTaxvaluee
                End If
                rsest.MoveNext()
            Loop
            'close recordsets
            rsest.Close()
            dbestconn.Close()
            Exit Sub

        End If
        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then rsest.Close()
        findnumbers()
        ' Same subsection query as the price revision. Edits are committed as MoveNext leaves each
        ' row.
        rsest.Open("select * from items where SectionNumber = " & Section_Number & "  And SubSectionNumber = " & subsectionNumber & " Order By  subtag ", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        If rsest.EOF = False Then rsest.MoveFirst()
        Do While rsest.EOF = False
            'is this a subtotal
            If IsDbNull(rsest.Fields(3).Value) = False Then
                rsest.Fields(7).Value = txtTaxvaluee
            End If
            rsest.MoveNext()
        Loop
        rsest.Close()
        dbestconn.Close()
    End Sub
    ''' <summary>
    ''' Whichever element of the control array gets focus, only element 1 is recoloured and
    ''' selected.
    ''' </summary>
    Private Sub txtCatalogno_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCatalogno.Enter
        Dim Index As Short = txtCatalogno.GetIndex(eventSender)
        txtCatalogno(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
        intx = Len(txtCatalogno(1).Text)
        ' Sets the selection length to the full text length, measured from the current
        ' SelectionStart.
        txtCatalogno(1).SelectionLength = intx
    End Sub
End Class
