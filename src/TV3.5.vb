' Splits tree-node keys of the form section number, section name, group or subsection number and
' group or subsection name, joined by underscores, into form-level fields, then queries the items
' table through the shared connection dbestconn and recordset rsest. Most methods start from
' node_key as set by get_node_key, take the name after the last underscore, the number before it,
' then the section number before the first underscore and the section name after it. The match
' methods rebuild that key in stra and walk rsest until a row's own fields join to the same
' string. All parts, counters and the recordset are shared fields, so each call overwrites what
' the previous one left and callers read the results afterwards.
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Partial Public Class TV3
    Inherits System.Windows.Forms.Form
#Region "Phase A"

    ''' <summary>
    ''' Fills GroupName, GroupNumber, Section_Number and section_Name from a group node's key. For
    ''' the key 3_Framing_2_Walls it yields Walls, 2, 3 and Framing.
    ''' </summary>
    Sub disect_group_tag(ByVal group_tag As String)

        get_node_key(group_tag)
        stra = node_key
        intx = Len(stra)
        inta = 1
        inty = 0
        Dim charPos As Integer = 0
        'find group name
        c = 1
        strc = ""
        ' Scans leftward one character at a time. charPos and inta start together and advance
        ' together, so at the underscore inta - 1 is the count of characters after it: for
        ' 3_Framing_2_Walls the underscore is found at charPos 6, giving Right(stra, 5) = Walls.
        While c <> 0
            charPos = charPos + 1
            strb = Microsoft.VisualBasic.Right(stra, charPos)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, inta - 1)
            End If
            inta = inta + 1
        End While
        GroupName = strc
        'remove group name and underscore
        stra = VB.Left(stra, intx - inta + 1)
        inty = 0
        'find group number
        c = 1
        b = 1
        ' Same scan on the shortened key, with b tracking the position; the text after the next
        ' underscore from the right is the group number (2 in the example). a is advanced here but
        ' not read.
        While c <> 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, b - 1)
            End If
            a = a + 1
            b = b + 1
        End While
        ' The number text must convert to a Short, or CShort raises an error.
        GroupNumber = CShort(strc)
        'find section number
        stra = node_key
        intx = Len(stra)
        c = 1
        inty = 0
        strc = ""
        ' Reads from the left, collecting characters until the first underscore. Each While in
        ' this class ends only when it meets an underscore, so the key must contain the
        ' underscores it looks for.
        While c <> 0
            inty = inty + 1
            strb = VB.Left(stra, inty)
            strx = Microsoft.VisualBasic.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        End While
        Section_Number = strc
        'find section name
        strx = Microsoft.VisualBasic.Right(stra, intx - inty)
        c = 1
        charPos = 0
        str1 = ""
        While c <> 0
            charPos = charPos + 1
            strb = VB.Left(strx, charPos)
            str2 = Microsoft.VisualBasic.Right(strb, 1)
            If str2 = "_" Then
                c = 0
            Else
                str1 = str1 & str2

            End If
        End While
        section_Name = str1
    End Sub
    ''' <summary>
    ''' Same breakdown as disect_group_tag for a subcategory node, filling subsectionName and
    ''' subsectionNumber instead. The number is kept as text here, not converted.
    ''' </summary>
    Sub disect_subcat_tag(ByVal subcat_tag As String)

        get_node_key(subcat_tag)
        stra = node_key
        intx = Len(stra)
        inta = 1
        inty = 0
        Dim charPos As Integer = 0

        'find subsection name
        c = 1
        strc = ""
        While c <> 0
            charPos = charPos + 1
            strb = Microsoft.VisualBasic.Right(stra, charPos)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, inta - 1)
            End If
            inta = inta + 1
        End While
        subsectionName = strc
        'remove subsection name and underscore
        stra = VB.Left(stra, intx - inta + 1)
        inty = 0
        'find subsection number
        c = 1
        a = 0
        b = 1
        While c <> 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, b - 1)
            End If
            a = a + 1
            b = b + 1
        End While
        subsectionNumber = strc
        stra = node_key
        intx = Len(stra)
        'find section number
        c = 1
        inty = 0
        strc = ""
        While c <> 0
            inty = inty + 1
            strb = VB.Left(stra, inty)
            strx = Microsoft.VisualBasic.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        End While
        Section_Number = strc
        'find section name
        strx = Microsoft.VisualBasic.Right(stra, intx - inty)
        c = 1
        charPos = 0
        str1 = ""
        While c <> 0
            charPos = charPos + 1
            strb = VB.Left(strx, charPos)
            str2 = Microsoft.VisualBasic.Right(strb, 1)
            If str2 = "_" Then
                c = 0
            Else
                str1 = str1 & str2
            End If
        End While
        section_Name = str1
    End Sub
#End Region
    ''' <summary>
    ''' Loads every item row for the current section and subsection into rsest, ordered by Tag,
    ''' after findnames sets Section_Number and subsectionNumber.
    ''' </summary>
    Private Sub findsubcat()
        findnames()
        intx = Section_Number
        inty = subsectionNumber
        ' The connection is opened only when closed and is left open for the later queries.
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath) ' open main data file
        End If
        ' An open ADO recordset must be closed before Open can run on it again.
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
            rsest.Close()
        End If
        ' The numbers are placed directly into the SQL text, so they must hold numeric text.
        rsest.Open("select * from items where SectionNumber = " & intx & "  And SubSectionNumber = " & inty & " Order By  Tag ", dbestconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        ' stra is left holding the row count that rsest reports.
        stra = rsest.RecordCount

    End Sub
    ''' <summary>
    ''' Breaks down the selected node's key like disect_subcat_tag, rebuilds it in stra, and leaves
    ''' rsest on the items of that section and subsection.
    ''' </summary>
    Private Sub findsubmatch()
        'disect node tag to get node key.
        get_node_key(CStr(nodeselected1.Tag))
        stra = node_key ' makes it easier to read
        intx = Len(stra)
        a = 1
        c = 1

        inty = 0
        strc = ""
        While c <> 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, a - 1)
            End If
            a = a + 1
        End While
        subsectionName = strc
        stra = VB.Left(stra, intx - a + 1)
        inty = 0
        'find subsection number
        c = 1

        b = 1
        While c <> 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, b - 1)
            End If
            a = a + 1
            b = b + 1
        End While
        subsectionNumber = strc
        stra = node_key
        intx = Len(stra)
        'find section number
        c = 1
        inty = 0
        strc = ""
        While c <> 0
            inty = inty + 1
            strb = VB.Left(stra, inty)
            strx = Microsoft.VisualBasic.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        End While

        Section_Number = strc
        'find section name
        strx = Microsoft.VisualBasic.Right(stra, intx - inty)
        c = 1
        inty = 0
        strz = ""
        While c <> 0
            inty = inty + 1
            strb = VB.Left(strx, inty)
            str2 = Microsoft.VisualBasic.Right(strb, 1)
            If str2 = "_" Then
                c = 0
            Else
                strz = strz & str2
            End If
        End While
        section_Name = strz
        ' Rebuilds the key from its parsed parts, so stra matches the layout used by the row
        ' comparisons in the match methods.
        stra = CStr(Section_Number) & "_" & section_Name & "_" & subsectionNumber & "_" & subsectionName
        'end disection
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath) ' open main data file
        End If
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
            rsest.Close()
        End If
        ' Ordered by section, subsection, Tag and subtag; rsest is left on the first row, or at
        ' EOF if none match.
        rsest.Open("select * from items where SectionNumber = " & Section_Number & "  And SubSectionNumber = " & subsectionNumber & " Order By  SectionNumber,  SubSectionNumber,Tag,  subtag ", dbestconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

    End Sub

    ''' <summary>
    ''' Finds the first items row whose section and subsection fields join to node_x's key. On a
    ''' match it leaves that row's field 3 in nodekey and rsest on that row; otherwise it sets
    ''' no_match.
    ''' </summary>
    Private Sub findsubcatmatch(ByVal node_x As TreeNode)
        ' This finds a node for a given description 
        'from the estimate's item databse  data... only finds the first match,
        ' will have to do something  about multiples eventually
        'disect node tag to get node key.
        get_node_key(CStr(node_x.Tag))
        stra = node_key ' makes it easier to read
        intx = Len(stra)
        a = 1
        c = 1

        inty = 0
        strc = ""
        While c <> 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, a - 1)
            End If
            a = a + 1
        End While
        subsectionName = strc
        stra = VB.Left(stra, intx - a + 1)
        inty = 0
        'find subsection number
        c = 1

        b = 1
        While c <> 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, b - 1)
            End If
            a = a + 1
            b = b + 1
        End While
        subsectionNumber = strc
        stra = node_key
        intx = Len(stra)
        'find section number
        c = 1
        inty = 0
        strc = ""
        While c <> 0
            inty = inty + 1
            strb = VB.Left(stra, inty)
            strx = Microsoft.VisualBasic.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        End While

        Section_Number = strc
        'find section name
        strx = Microsoft.VisualBasic.Right(stra, intx - inty)
        c = 1
        inty = 0
        strz = ""
        While c <> 0
            inty = inty + 1
            strb = VB.Left(strx, inty)
            str2 = Microsoft.VisualBasic.Right(strb, 1)
            If str2 = "_" Then
                c = 0
            Else
                strz = strz & str2
            End If
        End While
        section_Name = strz
        ' nd1a is taken from nodeselected1, not from node_x.
        nd1a = nodeselected1
        stra = CStr(Section_Number) & "_" & section_Name & "_" & subsectionNumber & "_" & subsectionName
        'end disection
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath) ' open main data file
        End If
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
            rsest.Close()
        End If
        ' Fetches the whole section; the subsection is matched in the loop by comparing keys
        ' rather than in the SQL.
        rsest.Open("select * from items where SectionNumber = " & Section_Number & " Order By SectionNumber,  SubSectionNumber,Tag,  subtag ", dbestconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

        While rsest.EOF = False
            ' Only field 13 is tested for null. When it is null, both subsection parts become an
            ' underscore, giving a key such as 3_Framing____.
            If Not IsDBNull(rsest.Fields(13).Value) Then
                strc = rsest.Fields(13).Value
                strd = rsest.Fields(14).Value
            Else
                strc = "_"
                strd = "_"
            End If

            ' Joins the row the same way stra was built. With fields 8, 9, 13 and 14 holding 3,
            ' Framing, 2 and Walls, this gives 3_Framing_2_Walls.
            nodekey = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd
            If CStr(nodekey) = stra Then

                ' nodekey is reused to carry the matching row's field 3 back to the caller.
                nodekey = (rsest.Fields(3).Value)
                Exit Sub

            End If

            rsest.MoveNext()
        End While
        ' no_match is only ever set to True here. A match leaves it unchanged, so it still holds
        ' whatever value it had before the call.
        no_match = True
    End Sub
    ''' <summary>
    ''' Group counterpart of findsubcatmatch. It compares against fields 16 and 17 and sets nd1a to
    ''' node_x. It never sets no_match, so with no match rsest ends at EOF and nodekey holds the
    ''' last row's joined key.
    ''' </summary>
    Private Sub find_group_match(ByVal node_x As TreeNode)
        ' This finds a node for a given description 
        'from the estimate's item databse  data... only finds the first match,
        ' will have to do something  about multiples eventually
        'disect node tag to get node key.
        get_node_key(CStr(node_x.Tag))
        stra = node_key ' makes it easier to read
        intx = Len(stra)
        a = 1
        c = 1

        inty = 0
        strc = ""
        While c <> 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, a - 1)
            End If
            a = a + 1
        End While
        GroupName = strc
        'remove group name and underscore
        stra = VB.Left(stra, intx - a + 1)
        inty = 0
        'find group number
        c = 1

        b = 1
        While c <> 0
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, b - 1)
            End If
            a = a + 1
            b = b + 1
        End While
        GroupNumber = CShort(strc)
        stra = node_key
        intx = Len(stra)
        'find section number
        c = 1
        inty = 0
        strc = ""
        While c <> 0
            inty = inty + 1
            strb = VB.Left(stra, inty)
            strx = Microsoft.VisualBasic.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        End While

        Section_Number = strc
        'find section name
        strx = Microsoft.VisualBasic.Right(stra, intx - inty)
        c = 1
        inty = 0
        strz = ""
        While c <> 0
            inty = inty + 1
            strb = VB.Left(strx, inty)
            str2 = Microsoft.VisualBasic.Right(strb, 1)
            If str2 = "_" Then
                c = 0
            Else
                strz = strz & str2
            End If
        End While
        section_Name = strz
        nd1a = node_x
        ' GroupNumber is a Short and is turned back into text here, so a number such as 02 in the
        ' tag rebuilds as 2 and would not equal a row value of 02.
        stra = CStr(Section_Number) & "_" & section_Name & "_" & GroupNumber & "_" & GroupName
        'end disection
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath) ' open main data file
        End If
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
            rsest.Close()
        End If
        rsest.Open("select * from items where SectionNumber = " & Section_Number & " Order By SectionNumber,  groupnumber,Tag,  grouptag ", dbestconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        While rsest.EOF = False
            ' Each group field is tested for null separately, each falling back to an underscore.
            If Not IsDBNull(rsest.Fields(16).Value) Then
                strc = rsest.Fields(16).Value

            Else
                strc = "_"
            End If
            If Not IsDBNull(rsest.Fields(17).Value) Then
                strd = rsest.Fields(17).Value
            Else
                strd = "_"
            End If
            nodekey = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd
            If CStr(nodekey) = stra Then
                nodekey = (rsest.Fields(3).Value)
                Exit Sub
            End If

            rsest.MoveNext()
        End While

    End Sub
    ''' <summary>
    ''' Takes node_key as it stands, without calling get_node_key, and leaves strx holding
    ''' everything after the section number. str1 gets the selected node's text.
    ''' </summary>
    Private Sub findcat()
        str1 = nodeselected1.Text
        stra = node_key

        intx = Len(stra)
        c = 1
        inty = 0
        strc = ""
        While c <> 0
            inty = inty + 1
            strb = VB.Left(stra, inty)
            strx = Microsoft.VisualBasic.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        End While
        inta = Len(strc)
        ' For 3_Framing_2_Walls, strc is 3, so inty = 17 - (1 + 1) = 15 and strx becomes
        ' Framing_2_Walls.
        inty = intx - (inta + 1)
        strx = Microsoft.VisualBasic.Right(stra, inty) ' strx  now  is   description  from the node tag.

    End Sub
    ''' <summary>
    ''' Opens the items of the tag's section and stops at the first row for which get_string leaves
    ''' str1 equal to the full node key. rsest then stays on that row, or at EOF when none matches.
    ''' </summary>
    Private Sub findmatch(ByVal node_tag As String)
        ' This finds a node for a given description 
        'from the estimate's item databse  data... only finds the first match,
        ' will have to do something  about multiples eventually
        'disect node tag to get node key.
        get_node_key(node_tag)
        stra = node_key ' makes it easier to read find sect#
        intx = Len(stra)
        c = 1
        ' intx is reused as the scan position, replacing the length just stored.
        intx = 0
        strc = "" ' strc now is section number
        While c <> 0
            intx = intx + 1
            strb = VB.Left(stra, intx)
            strx = Microsoft.VisualBasic.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        End While
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath) ' open main data file
        End If
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
            rsest.Close()
        End If
        ' Val turns the section text into a number, e.g. 3 from 3; text that does not start with
        ' digits gives 0.
        rsest.Open("select * from items where SectionNumber = " & VB.Val(strc) & " Order By  SectionNumber, Tag, SubSectionNumber, subtag", dbestconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If rsest.EOF = False Then
            rsest.MoveFirst()
        End If
        While rsest.EOF = False
            ' str1 is compared after get_string runs, so the match depends on what get_string
            ' leaves in str1 for the current row.
            get_string()
            If str1 = stra Then
                Exit Sub
            End If
            rsest.MoveNext()
        End While

    End Sub

End Class
