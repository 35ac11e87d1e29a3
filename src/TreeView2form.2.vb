' Splits underscore-delimited tree-node keys into section and subsection fields and loads the
' matching item rows through ADO. The parsers work either on node_key after get_node_key has been
' called or on a node's Tag directly. They write their results into shared fields such as
' Section_Number, section_Name, subsectionNumber and subsectionName, using shared scratch
' variables (stra, strb, strx, a, b, c, inty and others) that each call overwrites. Fields at the
' end of a key are found by scanning backwards from the right for an underscore, and fields at the
' start by walking forwards from the left. The query routines run a parser first and then use its
' results, and they leave rsest open for the caller.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports ADODB
Imports System.Security.Permissions
Imports System.Runtime.InteropServices

Partial Friend Class TreeView2form
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Parses a four-field key of the form
    ''' Section_Number_section_Name_subsectionNumber_subsectionName. For "3_Walls_12_Framing" the
    ''' right-hand scans give subsectionName "Framing" and subsectionNumber 12, and the left-hand
    ''' scan gives Section_Number 3 and section_Name "Walls". Each loop expects an underscore ahead
    ''' of it, and both number fields must convert with CShort.
    ''' </summary>
    Private Sub tasub_key()
        get_node_key(nd1a.Tag)
        stra = node_key
        intx = Len(stra)
        a = 1
        c = 1
        inty = 0
        strc = ""
        ' inty counts characters in from the right end, and a runs in step with it. At the
        ' underscore, Right(stra, a - 1) is the text after it. In the example the underscore is
        ' eighth from the right, so this gives Right(stra, 7) = "Framing".
        Do While c
            inty = inty + 1
            strb = VB.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = VB.Right(stra, a - 1)
            End If
            a = a + 1
        Loop
        subsectionName = strc
        ' After the loop, a is one more than the underscore's offset, so intx - a + 1 keeps
        ' everything before that underscore: 18 - 9 + 1 = 10 gives "3_Walls_12".
        stra = VB.Left(stra, intx - a + 1)
        inty = 0
        'Find subsectionnumber
        c = 1
        a = 1
        Do While c
            inty = inty + 1
            strb = VB.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = VB.Right(stra, a - 1)
            End If
            a = a + 1
        Loop
        subsectionNumber = CShort(strc)

        ' The full key is reloaded because stra was shortened above, and intx must be the full
        ' length for the Right call after the next loop.
        stra = node_key
        intx = Len(stra)

        'Find Section_number
        c = 1
        inty = 0
        a = 0

        strc = ""
        ' Here a counts every character read, the underscore included. For "3_..." it ends at 2,
        ' so Right(stra, intx - a) drops "3_" and leaves "Walls_12_Framing".
        Do While c
            inty = inty + 1
            a = a + 1
            strb = VB.Left(stra, inty)
            strx = VB.Right(strb, 1)

            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop
        Section_Number = CShort(strc)
        'find section_name
        strx = VB.Right(stra, intx - a)
        section_Name = VB.Left(strx, InStr(strx, "_") - 1)
    End Sub
	
	
    ''' <summary>
    ''' Parses nodeselected.Tag directly, reading four fields from the left (Section_Number,
    ''' SectionTag, item_name, section_Name) and three from the right (subsectionNumber,
    ''' subsectionName, subsectiontag). For "3_7_Door_Walls_12_Framing_5" the results are 3, 7,
    ''' "Door", "Walls", 12, "Framing" and "5".
    ''' </summary>
    Private Sub tasikey()

        stra = nodeselected.Tag
        intx = Len(stra)
        a = 1
        c = 1
        X = 0
        strc = ""
        Do While c
            X = X + 1
            strb = VB.Right(stra, X)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = VB.Right(stra, a - 1)
            End If
            a = a + 1
        Loop
        subsectiontag = strc
        stra = VB.Left(stra, intx - a + 1)
        X = 0
        c = 1
        b = 1
        ' From here b is the offset within the current field, while a keeps growing across loops
        ' and so stays the total count consumed from the original right end. That is why intx,
        ' still the full length, minus a plus 1 trims correctly below. In the example a is 3
        ' entering this loop and 11 after it, so Left(stra, 27 - 11 + 1) keeps
        ' "3_7_Door_Walls_12".
        Do While c
            X = X + 1
            strb = VB.Right(stra, X)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = VB.Right(stra, b - 1)
            End If
            a = a + 1
            b = b + 1
        Loop
        subsectionName = strc
        stra = VB.Left(stra, intx - a + 1)
        X = 0
        c = 1
        b = 1
        Do While c
            X = X + 1
            strb = VB.Right(stra, X)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = VB.Right(stra, b - 1)
            End If
            a = a + 1
            b = b + 1
        Loop
        subsectionNumber = CShort(strc)
        ' The scan restarts from the full tag for the left-hand fields. a is reset and then counts
        ' every character consumed from the left, underscores included, so each Right(stra, intx -
        ' a) begins just past the field last read.
        stra = nodeselected.Tag
        intx = Len(stra)
        c = 1

        X = 0
        a = 0
        strc = ""
        Do While c
            X = X + 1
            a = a + 1
            strb = VB.Left(stra, X)
            strx = VB.Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop
        Section_Number = CShort(strc)
        strx = VB.Right(stra, intx - a)
        c = 1
        X = 0
        str1 = ""
        Do While c
            X = X + 1
            a = a + 1
            strb = VB.Left(strx, X)
            str2 = VB.Right(strb, 1)
            If str2 = "_" Then
                c = 0
            Else
                str1 = str1 & str2
            End If
        Loop
        ' SectionTag is converted with CShort, so the second field must be numeric.
        SectionTag = CShort(str1)
        strx = VB.Right(stra, intx - a)
        c = 1
        X = 0
        strz = ""
        Do While c
            X = X + 1
            a = a + 1
            strb = VB.Left(strx, X)
            str2 = VB.Right(strb, 1)
            If str2 = "_" Then
                c = 0
            Else
                strz = strz & str2
            End If

        Loop

        item_name = strz


        strx = VB.Right(stra, intx - a)
        c = 1
        X = 0
        strz = ""
        Do While c
            X = X + 1
            strb = VB.Left(strx, X)
            str2 = VB.Right(strb, 1)
            If str2 = "_" Then
                c = 0
            Else
                strz = strz & str2
            End If

        Loop
        section_Name = strz

    End Sub

    ''' <summary>
    ''' Reads the key from get_node_key(nd1a.Tag), taking three fields from the right and then
    ''' fields from the left. subsectionNumber is assigned twice and keeps the third field from the
    ''' right, but the last field must also convert with CShort. section_Name is likewise set twice
    ''' and keeps the value from the last scan.
    ''' </summary>
    Private Sub findnames()
        get_node_key(nd1a.Tag)
        stra = node_key
        intx = Len(stra)
        a = 1
        c = 1
        inty = 0
        strc = ""
        Do While c
            inty = inty + 1
            strb = VB.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = VB.Right(stra, a - 1)
            End If
            a = a + 1
        Loop
        subsectionNumber = CShort(strc)
        stra = VB.Left(stra, intx - a + 1)

        inty = 0
        c = 1
        b = 1
        ' As in tasikey, a carries on from the first loop as the cumulative count from the right
        ' end, while b restarts for each field.
        Do While c
            inty = inty + 1
            strb = VB.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = VB.Right(stra, b - 1)
            End If
            a = a + 1
            b = b + 1
        Loop
        subsectionName = strc


        stra = VB.Left(stra, intx - a + 1)
        inty = 0
        c = 1
        b = 1
        Do While c
            inty = inty + 1
            strb = VB.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = VB.Right(stra, b - 1)
            End If
            a = a + 1
            b = b + 1
        Loop
        subsectionNumber = CShort(strc)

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
        Section_Number = CShort(strc)
        ' inty now holds the first field's length plus its underscore, so this takes the text
        ' after the first underscore.
        strx = VB.Right(stra, intx - inty)

        c = 1
        inty = 0
        str1 = ""
        Do While c
            inty = inty + 1
            strb = VB.Left(strx, inty)
            str2 = VB.Right(strb, 1)
            If str2 = "_" Then
                c = 0
            Else
                str1 = str1 & str2
            End If
        Loop
        section_Name = str1


        ' inty was reset before the previous loop, so it holds only that loop's count, not the
        ' total consumed from the left.
        strx = VB.Right(stra, intx - inty)

        c = 1
        inty = 0
        strz = ""
        Do While c
            inty = inty + 1
            strb = VB.Left(strx, inty)
            str2 = VB.Right(strb, 1)
            If str2 = "_" Then
                c = 0

            Else
                strz = strz & str2
            End If

        Loop
        section_Name = strz

    End Sub
    ''' <summary>
    ''' Public parser for a tag in the same four-field form as tasub_key, working on node_key after
    ''' get_node_key(subcat_tag). It fills subsectionName, subsectionNumber, Section_Number and
    ''' section_Name.
    ''' </summary>
    Public Sub disect_subcat_tag(ByVal subcat_tag As String)
        get_node_key(subcat_tag)
        stra = node_key
        intx = Len(stra)
        inta = 1
        inty = 0
        ' This local a shadows the module-level a, so the right-hand scan below counts privately,
        ' while inta carries the offset used for the Right and Left cuts.
        Dim a As Integer = 0
        c = 1
        strc = ""
        Do While c
            a = a + 1 'Counts from right.
            strb = VB.Right(stra, a)
            strx = VB.Left(strb, 1)

            If strx = "_" Then

                c = 0
                strc = VB.Right(stra, inta - 1)
            End If

            inta = inta + 1

        Loop
        subsectionName = strc
        stra = VB.Left(stra, intx - inta + 1)
        'Assign subsection number
        inty = 0
        c = 1
        b = 1
        Do While c
            inty = inty + 1
            strb = VB.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = VB.Right(stra, b - 1)
            End If
            ' Module1.a is qualified because the local a hides it, and this count is not read
            ' again in this method.
            Module1.a = Module1.a + 1
            b = b + 1
        Loop
        subsectionNumber = CShort(strc)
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
        Section_Number = CShort(strc)
        'find section_name
        strx = VB.Right(stra, intx - inty)
        c = 1
        a = 0
        str1 = ""

        Do While c
            a = a + 1
            strb = VB.Left(strx, a)
            str2 = VB.Right(strb, 1)
            If str2 = "_" Then
                c = 0
            Else
                str1 = str1 & str2

            End If

        Loop
        section_Name = str1

    End Sub
	
	
    ''' <summary>
    ''' Parses nd1a's key with findnames, then opens rsest on the items rows for that section and
    ''' subsection number, ordered by Tag. The connection is opened only when its State is 0
    ''' (closed). An open recordset (State 1) is closed first because ADO will not open a Recordset
    ''' that is already open.
    ''' </summary>
    Private Sub findsubcat()

        findnames()
        ' intx and inty are reused as the numeric filter values and are concatenated straight into
        ' the SQL text.
        intx = Section_Number
        inty = subsectionNumber

        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then
            rsest.Close()
        End If

        ' A static cursor makes RecordCount return the row count rather than -1.
        rsest.Open("select * from items where SectionNumber = " & intx & "  And SubSectionNumber = " & inty & " Order By  Tag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        ' stra receives the row count, converted to text under Option Strict Off.
        stra = rsest.RecordCount
    End Sub

    ''' <summary>
    ''' Parses nodeselected1's four-field key the same way as disect_subcat_tag and rebuilds it in
    ''' stra. It then leaves rsest open on the matching items rows, sorted by section, subsection,
    ''' Tag and subtag.
    ''' </summary>
    Private Sub findsubmatch()
        get_node_key(nodeselected1.Tag)
        stra = node_key
        intx = Len(stra)
        a = 1
        c = 1
        inty = 0
        strc = ""
        Do While c
            inty = inty + 1
            strb = VB.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = VB.Right(stra, a - 1)
            End If
            a = a + 1
        Loop
        subsectionName = strc
        stra = VB.Left(stra, intx - a + 1)
        inty = 0
        c = 1
        b = 1

        Do While c
            inty = inty + 1
            strb = VB.Right(stra, inty)
            strx = VB.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = VB.Right(stra, b - 1)
            End If
            a = a + 1
            b = b + 1
        Loop
        subsectionNumber = CShort(strc)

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
        Section_Number = CShort(strc)
        strx = VB.Right(stra, intx - inty)
        c = 1
        inty = 0
        strz = ""
        Do While c
            inty = inty + 1
            strb = VB.Left(strx, inty)
            str2 = VB.Right(strb, 1)
            If str2 = "_" Then

                c = 0
            Else
                strz = strz & str2
            End If

        Loop

        section_Name = strz

        ' stra is rebuilt from the parsed parts, for example "3_Walls_12_Framing". Section_Number
        ' and subsectionNumber are Short values, so leading zeros in the tag do not carry over:
        ' "012" becomes "12".
        stra = Section_Number & "_" & section_Name & "_" & subsectionNumber & "_" & subsectionName


        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then
            rsest.Close()
        End If
        rsest.Open("select * from items where SectionNumber = " & Section_Number & "  And SubSectionNumber = " & subsectionNumber & " Order By  SectionNumber,  SubSectionNumber,Tag,  subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)


    End Sub

End Class
