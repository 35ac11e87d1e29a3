' Renames the selected node of TreeView3 and writes the new name into the matching rows of the
' items table through ADO. The prefix of the node's Tag decides which field is changed.
' get_node_key fills node_key from the Tag, and the key is split on underscores: the first segment
' is the section number, and subcategory and group keys are also read from the right. Each branch
' reopens the shared rsest recordset on the shared dbestconn connection, updates fields by
' position, then rebuilds the Tag so it matches the renamed rows. nodeselected1 must be set before
' the call.
Imports ADODB

Partial Public Class TV3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ns is the new name. Nothing is returned: the routine reads and changes module-level state
    ''' (nodeselected1, rsest, the stra and strc scratch strings and the parsed numbers).
    ''' </summary>
    Private Sub tv_ale(ByVal ns As String)
        ' Errors jump to err_label, which shows the message and leaves the sub, so no later step
        ' runs.
        On Error GoTo err_label
        Dim textstr As String
        Dim intb As Integer

        textstr = ns
        ' Names longer than 35 characters are cut to their first 35, and that shortened text is
        ' what reaches both the node and the database.
        If textstr.Length > 35 Then textstr = Strings.Left(textstr, 35)

        ' The text is set before the kind check, so a space node also shows the new text even
        ' though no row is written for it.
        nodeselected1.Text = textstr
        If Strings.Left(nodeselected1.Tag, 5) = "space" Then
            ' Space nodes take no rename: three beeps and nothing is saved.
            Beep() : Beep() : Beep()
            Exit Sub
        ElseIf Strings.Left(nodeselected1.Tag, 8) = "category" Then
            ' Category keys have the form sectionnumber_name, and the loop copies characters up to
            ' the first underscore, so "12_Roofing" gives strc "12". The loop stops only on an
            ' underscore, so the key is expected to contain one.
            get_node_key((nodeselected1.Tag))
            stra = node_key
            intx = Len(stra)
            c = 1
            intx = 0
            strc = ""
            Do While c
                intx = intx + 1
                strb = Strings.Left(stra, intx)
                strx = Strings.Right(strb, 1)
                If strx = "_" Then
                    c = 0

                Else
                    strc = strc & strx
                End If
            Loop
            ' State 0 means closed, so the connection is opened only then. rsest is closed first
            ' because ADO will not open a recordset that is already open.
            If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
            If rsest.State = 1 Then rsest.Close()
            ' A static cursor with optimistic locking lets the loop below edit and save each row.
            ' A non-numeric first segment makes CShort fail and jumps to err_label, as does an
            ' empty result at MoveFirst.
            rsest.Open("select * from items where SectionNumber = " & CShort(strc) & " Order By groupnumber,subsectionnumber,Tag,grouptag,subtag", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
            rsest.MoveFirst()
            intx = rsest.RecordCount
            ' The new Tag takes field 8 of the first row plus the new name, keeping the
            ' sectionnumber_name shape that the parse above expects.
            str1 = rsest.Fields(8).Value & "_" & textstr
            nodeselected1.Tag = "category~" & str1
            nodeselected1.Text = textstr
            ' Every row of the section gets the new name in field 9, saved with Update one row at
            ' a time.
            Do While rsest.EOF = False
                rsest.Fields(9).Value = textstr
                rsest.Update()
                rsest.MoveNext()
            Loop
            ' The old children are removed, and only a single placeholder node named item is left
            ' before the node is expanded again.
            nodeselected1.Collapse()
            nodeselected1.Nodes.Clear()
            nodeselected1.Nodes.Add("item")

            nodeselected1.Expand()

            Call close_rsest()
            TreeView3.SelectedNode = nodeselected1
            Me.SectionName.Text = textstr
            Exit Sub
        ElseIf Strings.Left(nodeselected1.Tag, 4) = "part" Then
            ' Part keys join ten values with underscores: fields 8, 0, 3, 9, 13, 14, 15, 16, 17
            ' and 18. Only the leading section number is parsed here. The row itself is found by
            ' rebuilding that same key for each row of the section.
            get_node_key((nodeselected1.Tag))
            stra = node_key
            intx = Len(stra)
            c = 1
            inty = 0
            strc = ""
            Do While c
                inty = inty + 1
                strb = Strings.Left(stra, inty)

                strx = Strings.Right(strb, 1)
                If strx = "_" Then
                    c = 0

                Else
                    strc = strc & strx
                End If
            Loop
            If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
            If rsest.State = 1 Then rsest.Close()
            rsest.Open("select * from items where SectionNumber = " & CInt(strc) & " Order By  SectionNumber, Tag, SubSectionNumber, subtag", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
            rsest.MoveFirst()


            ' strc is reused inside this loop; the query has already used the section number. A
            ' null field becomes "_" in the rebuilt key. When field 16 is null, fields 17 and 18
            ' are also taken as "_".
            Do While rsest.EOF = False
                If Not IsDBNull(rsest.Fields(3).Value) Then
                    str3 = rsest.Fields(3).Value
                Else
                    str3 = "_"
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
                strb = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf

                ' On the first match, field 3 is replaced and the tag is rebuilt with the new
                ' value in third place, then the sub exits. If no row matches, nothing is written
                ' and control falls through to the selection at the end.
                If strb = stra Then
                    rsest.Fields(3).Value = textstr
                    rsest.Update()
                    nodeselected1.Tag = "part~" & rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & rsest.Fields(3).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf

                    txtDescription.Text = textstr
                    Call close_rsest()

                    Exit Sub
                End If
                rsest.MoveNext()

            Loop


        ElseIf Strings.Left(nodeselected1.Tag, 11) = "subcategory" Then
            ' Subcategory keys are section number, section name, subsection number and subsection
            ' name, peeled from the right. For "12_Roofing_3_Flashing" (21 characters), the first
            ' scan finds an underscore 9 from the right, giving "Flashing" and a = 10. Left(21 -
            ' 10 + 1) then leaves "12_Roofing_3".
            get_node_key((nodeselected1.Tag))
            stra = node_key
            intx = Len(stra)
            a = 1
            c = 1
            inty = 0
            strc = ""
            Do While c
                inty = inty + 1
                strb = Strings.Right(stra, inty)
                strx = Strings.Left(strb, 1)
                If strx = "_" Then
                    c = 0
                    strc = Strings.Right(stra, a - 1)
                End If
                a = a + 1
            Loop
            subsectionName = strc
            stra = Strings.Left(stra, intx - a + 1)
            inty = 0
            c = 1
            b = 1
            ' a keeps counting across the scans. After this one it is 12, so Left(21 - 12 + 1)
            ' leaves "12_Roofing", whose last segment is the section name. The split lines up only
            ' when the names themselves hold no underscore.
            Do While c
                inty = inty + 1
                strb = Strings.Right(stra, inty)
                strx = Strings.Left(strb, 1)
                If strx = "_" Then
                    c = 0
                    strc = Strings.Right(stra, b - 1)
                End If
                a = a + 1
                b = b + 1
            Loop
            subsectionNumber = CShort(strc)
            stra = Strings.Left(stra, intx - a + 1)
            inty = 0
            c = 1
            b = 1
            Do While c
                inty = inty + 1
                strb = Strings.Right(stra, inty)
                strx = Strings.Left(strb, 1)
                If strx = "_" Then
                    c = 0
                    strc = Strings.Right(stra, b - 1)
                End If
                a = a + 1
                b = b + 1
            Loop
            section_Name = strc
            ' The section number is again the text before the first underscore, read from the
            ' untouched key.
            stra = node_key
            intx = Len(stra)
            c = 1
            inty = 0
            strc = ""
            Do While c
                inty = inty + 1
                strb = Strings.Left(stra, inty)

                strx = Strings.Right(strb, 1)
                If strx = "_" Then
                    c = 0

                Else
                    strc = strc & strx
                End If
            Loop

            Section_Number = CShort(strc)


            If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
            If rsest.State = 1 Then rsest.Close()
            ' Under a group parent, the rows are also narrowed by group number. That number is
            ' parsed from the parent's key: the last segment is the group name and the one before
            ' it is the group number.
            If Strings.Left(nodeselected1.Parent.Tag, 5) <> "group" Then
                rsest.Open(("select * from items where SectionNumber = " & Section_Number) & "  And SubSectionNumber = " & subsectionNumber & " Order By SectionNumber,  SubSectionNumber,Tag,subtag", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
            Else
                get_node_key((nodeselected1.Parent.Tag))
                stra = node_key
                intx = Len(stra)
                inta = 1
                inty = 0
                intb = 0
                c = 1
                strc = ""
                Do While c
                    intb = intb + 1
                    strb = Strings.Right(stra, intb)

                    strx = Strings.Left(strb, 1)
                    If strx = "_" Then
                        c = 0
                        strc = Strings.Right(stra, inta - 1)
                    End If
                    inta = inta + 1
                Loop
                GroupName = strc
                stra = Strings.Left(stra, intx - inta + 1)
                inty = 0
                c = 1
                b = 1
                Do While c
                    inty = inty + 1
                    strb = Strings.Right(stra, inty)
                    strx = Strings.Left(strb, 1)
                    If strx = "_" Then
                        c = 0
                        strc = Strings.Right(stra, b - 1)
                    End If
                    a = a + 1
                    b = b + 1
                Loop
                GroupNumber = CShort(strc)
                rsest.Open(("select * from [items] where [SectionNumber] = " & Section_Number & " and [GroupNumber] = " & GroupNumber) & "  And SubSectionNumber = " & subsectionNumber & " Order By   Tag,grouptag, subtag ", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
            End If

            ' The subcategory's own tag is rebuilt from the first row, using fields 8, 9 and 13
            ' and the new name.
            rsest.MoveFirst()
            ' Rows and child nodes are walked in step, first row with first child, so the query
            ' order must match the order of the children. On the last child nd1a stays put, and
            ' any further rows rewrite that child's tag.
            nd1a = nodeselected1.FirstNode
            stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(13).Value & "_" & textstr
            nodeselected1.Tag = "subcategory~" & stra
            Do While rsest.EOF = False

                ' Group fields 16 to 18 go into the child tags only under a group parent;
                ' otherwise they are written as "_".
                If Strings.Left(nodeselected1.Parent.Tag, 5) = "group" Then

                    stre = rsest.Fields(16).Value
                    strg = rsest.Fields(17).Value
                    strf = rsest.Fields(18).Value
                Else
                    stre = "_"
                    strg = "_"
                    strf = "_"

                End If

                ' Field 14 takes the new name, with no explicit Update. ADO saves a pending change
                ' when MoveNext leaves the row, and the final MoveNext to EOF saves the last row
                ' before Close.
                rsest.Fields(14).Value = textstr
                ' Each child's tag is rebuilt with the new name in sixth place. A null field 3
                ' becomes a space here, not "_".
                stra = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & IIf(IsDBNull(rsest.Fields(3).Value), " ", rsest.Fields(3).Value) & "_" & rsest.Fields(9).Value & "_" & IIf(IsDBNull(rsest.Fields(13).Value), "_", rsest.Fields(13).Value) & "_" & textstr & "_" & IIf(IsDBNull(rsest.Fields(15).Value), "_", rsest.Fields(15).Value) & "_" & stre & "_" & strg & "_" & strf

                ' A space child keeps its space prefix; every other child becomes a part.
                If Strings.Left(nd1a.Tag, 5) = "space" Then
                    nd1a.Tag = "space~" & stra
                Else
                    nd1a.Tag = "part~" & stra
                End If
                rsest.MoveNext()
                If Not nd1a.NextNode Is Nothing Then nd1a = nd1a.NextNode


            Loop
            rsest.Close()
            Text2.Text = textstr
        End If
        ' This is a separate If, not part of the chain above. After the part and subcategory
        ' branches the tag does not start with group, so only group nodes run this block.
        If Strings.Left(nodeselected1.Tag, 5) = "group" Then

            ' Group keys are section number, section name, group number and group name, split like
            ' subcategory keys. For "12_Roofing_2_Gutters" the scans give GroupName "Gutters",
            ' GroupNumber 2 and section name "Roofing", and the left scan gives 12.
            get_node_key((nodeselected1.Tag))
            stra = node_key
            intx = Len(stra)
            a = 1
            c = 1
            inty = 0
            strc = ""
            Do While c
                inty = inty + 1
                strb = Strings.Right(stra, inty)
                strx = Strings.Left(strb, 1)
                If strx = "_" Then
                    c = 0
                    strc = Strings.Right(stra, a - 1)
                End If
                a = a + 1
            Loop
            GroupName = strc
            stra = Strings.Left(stra, intx - a + 1)
            inty = 0
            c = 1
            b = 1
            Do While c
                inty = inty + 1
                strb = Strings.Right(stra, inty)
                strx = Strings.Left(strb, 1)
                If strx = "_" Then
                    c = 0
                    strc = Strings.Right(stra, b - 1)
                End If
                a = a + 1
                b = b + 1
            Loop
            GroupNumber = CShort(strc)
            stra = Strings.Left(stra, intx - a + 1)
            inty = 0
            c = 1
            b = 1
            Do While c
                inty = inty + 1
                strb = Strings.Right(stra, inty)
                strx = Strings.Left(strb, 1)
                If strx = "_" Then
                    c = 0
                    strc = Strings.Right(stra, b - 1)
                End If
                a = a + 1
                b = b + 1
            Loop
            section_Name = strc
            stra = node_key
            intx = Len(stra)
            c = 1
            inty = 0
            strc = ""
            Do While c
                inty = inty + 1
                strb = Strings.Left(stra, inty)

                strx = Strings.Right(strb, 1)
                If strx = "_" Then
                    c = 0

                Else
                    strc = strc & strx
                End If
            Loop

            Section_Number = CShort(strc)


            If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
            If rsest.State = 1 Then rsest.Close()

            rsest.Open(("select * from items where SectionNumber = " & Section_Number) & "  And groupNumber = " & GroupNumber & " Order By SectionNumber,  groupNumber,Tag,grouptag", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

            rsest.MoveFirst()
            ' The new tag keeps fields 8, 9 and 16 from the first row and swaps in the new name.
            stra = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & rsest.Fields(16).Value & "_" & textstr
            nodeselected1.Tag = "group~" & stra
            Do While rsest.EOF = False
                ' Field 17 gets the new name on every row of the group. Each change is saved when
                ' MoveNext leaves the row.
                rsest.Fields(17).Value = textstr

                rsest.MoveNext()

            Loop
            rsest.Close()
            ' As for categories, the children are dropped and replaced with one item placeholder.
            nodeselected1.Collapse()
            TextBox1.Text = textstr

            nodeselected1.Nodes.Clear()
            nodea = nodeselected1.Nodes.Add("item")
            nodeselected1.Expand()


        End If

        ' Reached after a group rename, a subcategory rename, or a part with no matching row; it
        ' re-selects the renamed node.
        TreeView3.SelectedNode = nodeselected1

        Exit Sub
err_label:
        ' Rows already updated before the error stay updated, since nothing here undoes them.
        MsgBox("The Following Error Occured While Processing Requested Operation " & Chr(13) & Err.Description & "  " & Err.Number)
        Exit Sub
    End Sub
End Class
