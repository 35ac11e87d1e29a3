Option Strict Off
Option Explicit On

''' <summary>
''' The program's shared state: the ADO connections and recordsets, the paths and connection
''' strings, the scratch variables of the string-parsing code, and the procedures that several
''' forms call. A form's own member of the same name hides the one here inside that form.
''' </summary>
Module Module1

    ' ADO recordsets and connections. Each is created here and only opened and closed elsewhere.
    Public rsest As New ADODB.Recordset
    Public edrs As New ADODB.Recordset
    Public eirs As New ADODB.Recordset
    Public dftrs As New ADODB.Recordset
    Public airs As New ADODB.Recordset
    Public cirs As New ADODB.Recordset
    Public adrs As New ADODB.Recordset
    Public rsExl As New ADODB.Recordset
    Public dbestconn As New ADODB.Connection
    Public dftdbconn As New ADODB.Connection
    Public eddbconn As New ADODB.Connection
    Public aidbconn As New ADODB.Connection
    Public eirsdbconn As New ADODB.Connection
    Public cidbconn As New ADODB.Connection
    Public addbconn As New ADODB.Connection

    ' Connection strings, paths and registry values.
    Public dftprovstring, provstring, openstring, dftopenstring, connstring As String
    Public datapath, datasrc, sec_datapath, sec_datasrc, est_asm_datapath As String
    Public app_path, estpath, invpath, strFullPathName, strFileName As String
    Public dir_key_value, Reg_Number, pass_word As String

    ' Scratch strings of the parsing code.
    Public stra, strb, strc, strd, stre, strf, strg, strx, stry, strz, strt As String
    Public str1, str2, str3, str4, stra1, stra2, stra6, stra7 As String

    ' Tree-key parse results.
    Public node_key, nodekey, nodestr, section_Name, subsectionName, GroupName, GroupNumber As String
    Public item_name, subsectiontag As String
    Public Section_Number, subsectionNumber, SectionTag, SectionNumber, num1, num2, num3 As Short

    ' Business values. The labor rates are String because they are compared with "".
    Public CountryCode, TaxCode, pricing, labor_rate, sec_labor_rate, asm_labor_rate, est_asm_labor_rate As String
    Public MathOp, TDTEXT, lasttag, asm_desc, tax_rate, idvariable, CNS, AssemblyId, Total_Labor As String
    Public txtMCvaluee, txtTaxvaluee, txtMUvaluee, d1, d2 As Double

    ' Record ids.
    Public jobidnumber, IdNumber, EAId, SecDetailId, DefaultDSId As Integer

    ' Counters, indexes and small numbers. X is Double because it also holds money amounts.
    Public a, b, c, d, b1, inta, intb, intc, intd, intx, inty As Short
    Public ln, crow, currow, SourceRowVariable, sourceCol, form_id, scrnres, returnflag As Short
    Public cellCol, Y As Integer
    Public X As Double

    ' Flags.
    Public N_A, cancelled, hrlyrate, asm_hrlyrate, sec_hrlyrate, cutvar, ms_open, db_open As Boolean
    Public moving, crFlag, shareware, draging, drag_cancelled, adding, no_match, specify_tax As Boolean
    Public lh, nowatch, found_match, fis, ppc_pc, est_asm_is_loaded As Boolean

    ' Tree nodes.
    Public nodex1, nodex, sourcenode1, nodeselected1, nodeselected, nodea1, prevnode1 As System.Windows.Forms.TreeNode
    Public prevnode, nodedb1, noder1, NewNode, nd, nodea As System.Windows.Forms.TreeNode

    ' Arrays and other objects.
    Public datasrcstr() As String
    Public someint() As Short
    Public ReturnForm As System.Windows.Forms.Form
    Public sizee As System.Drawing.Size

    Public Sub close_rsest()
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close()
        If dbestconn.State = ADODB.ObjectStateEnum.adStateOpen Then dbestconn.Close()
    End Sub

    Public Sub open_rsest()
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)

        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close()
        rsest.Open("select * from items Order By SectionNumber, Tag, SubSectionNumber ,  subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
    End Sub

    Public Sub open_rsest_2()
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)

        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close()
        ' This sorts by SubSectionNumber before Tag, unlike open_rsest, so rows come back in a
        ' different order.
        rsest.Open("select * from items Order By SectionNumber, SubSectionNumber,Tag,  subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
    End Sub

    Public Sub open_rsestSql()
        ' When no node is set, the node in nodex is used.
        If nd Is Nothing Then
            nd = nodex
        End If
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)

        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close()
        a = 1
        str2 = nd.Name
        X = 1
        strx = ""
        ' The node name must contain an underscore, because the loop only exits on finding one.
        ' Every character before the first underscore is collected, so "12_3" gives strx = "12"
        ' and then intx = 12.
        Do While X = 1
            stra = Microsoft.VisualBasic.Left(str2, a)
            strb = Microsoft.VisualBasic.Right(stra, 1)
            If strb = "_" Then
                Exit Do
            End If
            strx = strx & strb
            a = a + 1
        Loop
        ' The prefix must be numeric and fit in a Short, or CShort throws.
        intx = CShort(strx)
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close()
        ' Only rows of the parsed section are returned. They are sorted by Tag before
        ' SubSectionNumber.
        rsest.Open("select * from items where SectionNumber = " & intx & " Order By SectionNumber, Tag, SubSectionNumber, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
    End Sub

    ''' <summary>
    ''' Returns the text after the last "~", for example "3_Walls" from "category~3_Walls". The scan
    ''' stops only when it finds a "~", so the tag must contain one.
    ''' </summary>
    Public Sub get_node_key(ByVal nodetag As String)
        stra = nodetag
        intx = Len(stra)
        inta = 1
        c = 1
        inty = 0
        strc = ""
        Do While c
            inty = inty + 1
            strb = Microsoft.VisualBasic.Right(stra, inty)
            strx = Microsoft.VisualBasic.Left(strb, 1)
            If strx = "~" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, inta - 1)
            End If
            inta = inta + 1
        Loop
        node_key = strc
    End Sub

    ''' <summary>
    ''' Splits a key of the form "3_Wiring_2_Conduit" into Section_Number 3, section_Name "Wiring",
    ''' subsectionNumber 2 and subsectionName "Conduit". A "_" inside either name moves the split.
    ''' Each loop needs a "_" or it never ends.
    ''' </summary>
    Public Sub disect_subcat_tag(ByVal subcat_tag As String)
        Dim d As Integer
        get_node_key(subcat_tag)
        stra = node_key
        intx = Len(stra)
        inta = 1
        inty = 0
        d = 0
        c = 1
        strc = ""
        Do Until c = 0
            d = d + 1
            strb = Right(stra, d)
            strx = Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Right(stra, inta - 1)
            End If
            inta = inta + 1
        Loop

        subsectionName = strc
        ' Drops the last "_" and everything after it, leaving "3_Wiring_2".
        stra = Left(stra, intx - inta + 1)
        inty = 0
        c = 1
        b = 1
        Do Until c = 0
            inty = inty + 1
            strb = Right(stra, inty)
            strx = Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Right(stra, b - 1)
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
        ' The section number is read from the front, up to the first "_".
        Do Until c = 0
            inty = inty + 1
            strb = Left(stra, inty)
            strx = Right(strb, 1)
            If strx = "_" Then
                c = 0
            Else
                strc = strc & strx
            End If
        Loop
        Section_Number = strc
        strx = Right(stra, intx - inty)

        c = 1
        d = 0
        str1 = ""
        Do Until c = 0
            d = d + 1
            strb = Left(strx, d)
            str2 = Right(strb, 1)
            If str2 = "_" Then
                c = 0

            Else
                str1 = str1 & str2
            End If
        Loop
        section_Name = str1

    End Sub

    ''' <summary>
    ''' Reads a key shaped "section_sectionname_..._groupnumber_groupname". For example,
    ''' "3_Electrical_7_Conduit" gives Section_Number 3, section_Name "Electrical", GroupNumber "7"
    ''' and GroupName "Conduit". Each loop stops only on an underscore, so the key needs at least
    ''' two, and the end names cannot contain one.
    ''' </summary>
    Public Sub disect_group_tag(ByVal group_tag As String)                  '0830/09
        get_node_key(group_tag)
        stra = node_key
        intx = Len(stra)
        inta = 1
        inty = 0
        Dim intz As Integer
        c = 1
        strc = ""
        Do While c <> 0
            intz = intz + 1
            strb = Microsoft.VisualBasic.Right(stra, intz)
            strx = Microsoft.VisualBasic.Left(strb, 1)
            If strx = "_" Then
                c = 0
                strc = Microsoft.VisualBasic.Right(stra, inta - 1)

            End If
            inta = inta + 1

        Loop
        GroupName = strc
        ' inta is now one past the width of the group name, so this drops the name and its
        ' underscore, leaving "3_Electrical_7".
        stra = Microsoft.VisualBasic.Left(stra, intx - inta + 1)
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
        ' CShort fails on a non-numeric part. The round trip also drops leading zeros, so "07"
        ' becomes "7" before it is compared with field 16.
        GroupNumber = CStr(CShort(strc))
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
        strx = Microsoft.VisualBasic.Right(stra, (intx) - (inty))
        c = 1
        intz = 0
        str1 = ""
        Do While c <> 0
            intz = intz + 1
            strb = Microsoft.VisualBasic.Left(strx, intz)
            str2 = Microsoft.VisualBasic.Right(strb, 1)
            If str2 = "_" Then
                c = 0

            Else
                str1 = str1 & str2
            End If
        Loop

        section_Name = str1

    End Sub

    ''' <summary>
    ''' Opens the items of one group within a section, ordered by subsection number and then subtag.
    ''' </summary>
    Public Sub open_group(ByVal groupnode_tag As String)
        disect_group_tag(groupnode_tag)
        intx = GroupNumber
        inta = Section_Number
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then

            dbestconn.Open((dftprovstring) & ("Data Source=") & (datapath), "", "")
        End If
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close()
        rsest.Open("select * from [items] where [SectionNumber] = " _
                   & CStr(inta) & " and [GroupNumber] = " & CStr(intx) _
                   & " Order By   subsectionnumber,subtag", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

    End Sub

    ''' <summary>
    ''' Opens every item of the section named by the text before the first "_" in the node key,
    ''' ordered by subsection, Tag and subtag.
    ''' </summary>
    Public Sub open_category(ByVal node_tag As String)

        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            dbestconn.Open((dftprovstring) & ("Data Source=") & (datapath), "", "")
        End If
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
            rsest.Close()
        End If
        get_node_key(node_tag)
        str2 = node_key
        inta = 1
        inty = 1

        strx = ""
        intx = Len(str2)

        Do Until inty = 0
            stra = Left(str2, inta)
            strb = Right(stra, 1)
            If strb = "_" Then
                inty = 0
            Else
                strx = strx & strb
                inta = inta + 1
            End If
            If inta = intx Then
                strx = strx & strb
                inty = 0
            End If
        Loop
        ' Option Strict Off converts the text to a number here, so a key that is not numeric
        ' raises an error.
        intx = strx   ' Section Number 
        If rsest.State <> ADODB.ObjectStateEnum.adStateClosed Then rsest.Close()
        rsest.Open("select * from items where SectionNumber = " _
                    & CStr(intx) & " Order By   SubSectionNumber, Tag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)


    End Sub

    Public Sub open_subcategory(ByVal node_tag As String)
        disect_subcat_tag(node_tag)
        intx = subsectionNumber
        inta = Section_Number
        ' The shared connection is reused and opened only if it is closed.
        If dbestconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            dbestconn.Open((dftprovstring) & ("Data Source=") & (datapath), "", "")
        End If

        ' Calling Open on a recordset that is already open raises an error, so it is closed first.
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then
            rsest.Close()
        End If
        ' Reopens rsest with only the items of one subsection, ordered by Tag and then subtag. The
        ' numbers are joined straight into the SQL text.
        rsest.Open("select * from [items] where [SectionNumber] = " _
                       & CStr(inta) & " and [subSectionNumber] = " & CStr(intx) _
                       & " Order By   Tag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

    End Sub

    Public Sub open_group_subcategory(ByVal node_x As System.Windows.Forms.TreeNode)

        disect_subcat_tag(node_x.Tag)
        ' The group is the parent node of the subcategory.
        disect_group_tag(node_x.Parent.Tag)
        intx = subsectionNumber
        inta = Section_Number
        If dbestconn.State = 0 Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        ' The recordset must be closed before it can be opened again.
        If rsest.State = 1 Then
            rsest.Close()
        End If
        rsest.Open("select * from [items] where [SectionNumber] = " & inta & " and [GroupNumber] = " & GroupNumber & " and [subSectionNumber] = " & intx & " Order By   Tag,grouptag, subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

    End Sub

    Public Sub datasource_update()

        'upgrades datasource
        On Error GoTo LineError

        If dbestconn.State = 1 Then dbestconn.Close()
        If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)

        If rsest.State = 1 Then rsest.Close()
        rsest.Open("select * from items", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

        inta = rsest.Fields.Count
        ' Sixteen fields is the older layout and gets the three group columns added. Nineteen is
        ' already upgraded, and any other count is only reported.
        If inta = 16 Then
            If rsest.State = 1 Then rsest.Close()
            rsest.Open("Alter Table items Add Column GroupNumber Integer ", dbestconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

            If rsest.State = 1 Then rsest.Close()
            rsest.Open("Alter Table items Add Column GroupName Text(35) ", dbestconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

            If rsest.State = 1 Then rsest.Close()
            rsest.Open("Alter Table items Add Column GroupTag Integer ", dbestconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        ElseIf inta <> 19 Then
            MsgBox("Unreconized Data Format")
        End If

LineContinue:
        If rsest.State = 1 Then rsest.Close()
        If dbestconn.State = 1 Then dbestconn.Close()



        Exit Sub

' The message is shown, then execution resumes at the cleanup, so the recordset and connection are
' still closed.
LineError:
        MsgBox(Err.Description)

        Resume LineContinue

    End Sub

    Public Sub findnumbers()

        get_node_key(nodeselected1.Tag)
        stra = node_key
        intx = Len(stra)
        a = 1
        c = 1
        inty = 0
        strc = ""

        ' Example: the key "2_Sitework_5_Paving" is 19 characters long. The underscore is met at
        ' inty 7, so subsectionName becomes "Paving" and a ends at 8. Left(stra, 12) then leaves
        ' "2_Sitework_5", the next pass gives subsectionNumber 5, and the left-hand pass gives
        ' Section_Number 2.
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

        ' The subsection name is everything after the last underscore, so a name that contains "_"
        ' is cut at it.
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

        ' CShort throws if this field is not a whole number within Short range.
        subsectionNumber = CShort(strc)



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

    End Sub

    ''' <summary>
    ''' Checks each state first, so it can be called when either object is already closed.
    ''' </summary>
    Public Sub close_EstimateDetail()
        If edrs.State = ADODB.ObjectStateEnum.adStateOpen Then
            edrs.Close()
        End If
        If eddbconn.State = ADODB.ObjectStateEnum.adStateOpen Then
            eddbconn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reopens the detail rows fresh with the same query and cursor as the price update, ordered by
    ''' Tag.
    ''' </summary>
    Public Sub open_EstimateDetail()
        If eddbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            eddbconn.Open(dftprovstring & dftopenstring)
        End If
        If edrs.State = ADODB.ObjectStateEnum.adStateOpen Then edrs.Close()
        edrs.Open("select * from [EstimateDetail] where [job id] = " & jobidnumber & " Order By Tag",
                  eddbconn,
                  ADODB.CursorTypeEnum.adOpenStatic,
                  ADODB.LockTypeEnum.adLockOptimistic)
    End Sub

    Public Sub close_ei()
        If eirsdbconn.State = ADODB.ObjectStateEnum.adStateOpen Then
            eirsdbconn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns nothing. The result is left in strFileName, and the shared stra, strb, strc, strx,
    ''' intx, a, c and X are all overwritten, so callers lose their earlier values.
    ''' </summary>
    Public Function get_filename(ByVal fullpath As String)
        stra = fullpath
        intx = Len(stra)
        a = 1 : c = 1 : X = 0 : strc = ""
        ' Scans from the end of the path toward the start until it meets a backslash or a slash.
        While c <> 0
            X = X + 1
            strb = Microsoft.VisualBasic.Right(stra, X)
            strx = Microsoft.VisualBasic.Left(strb, 1)

            If strx = ("\") Or strx = "/" Then
                c = 0
                ' At this point a equals X, so a - 1 is the number of characters after the
                ' backslash. For "C:\Est\Job1.est" the loop stops at X = 9 and returns "Job1.est".
                strc = Microsoft.VisualBasic.Right(stra, a - 1)
            End If
            a = a + 1
        End While
        'retrieve the opening file name after the following rule
        If Len(strc) > 30 Then strc = Microsoft.VisualBasic.Right(strc, 30)

        strFileName = strc

    End Function

    ''' <summary>
    ''' Same as close_EstimateDetail: closes edrs and eddbconn if they are open.
    ''' </summary>
    Public Sub close_AssemblyDetail()
        close_EstimateDetail()
    End Sub

    ''' <summary>
    ''' Same as close_EstimateDetail: closes edrs and eddbconn if they are open.
    ''' </summary>
    Public Sub close_()
        close_EstimateDetail()
    End Sub

    ''' <summary>
    ''' Same as close_EstimateDetail: closes edrs and eddbconn if they are open.
    ''' </summary>
    Public Sub close_EstDetail()
        close_EstimateDetail()
    End Sub

    ''' <summary>
    ''' Same as open_EstimateDetail: edrs on the EstimateDetail rows of jobidnumber, ordered by Tag.
    ''' </summary>
    Public Sub open_EstDetail()
        open_EstimateDetail()
    End Sub

    ''' <summary>
    ''' Puts into str1 the key of the current rsest row in the ten-part form that part and space
    ''' node tags carry after "~": fields 8, 0, 3, 9, 13, 14, 15, 16, 17 and 18 joined by "_", with
    ''' " " for a null field 3 and "_" for a null field 13 to 18. No other shared variable changes.
    ''' </summary>
    Public Sub get_string()
        Dim i As Integer
        Dim f(18) As String
        If IsDBNull(rsest.Fields(3).Value) Then f(3) = " " Else f(3) = rsest.Fields(3).Value
        For i = 13 To 18
            If IsDBNull(rsest.Fields(i).Value) Then f(i) = "_" Else f(i) = rsest.Fields(i).Value
        Next
        str1 = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & f(3) & "_" & rsest.Fields(9).Value & "_" & f(13) & "_" & f(14) & "_" & f(15) & "_" & f(16) & "_" & f(17) & "_" & f(18)
    End Sub

    ''' <summary>
    ''' Opens rsest on the items of a subcategory node: through its group when the parent node is a
    ''' group, otherwise through the subcategory key alone. dbestconn is opened if it is closed.
    ''' </summary>
    Public Sub get_open_string(ByVal node As System.Windows.Forms.TreeNode)
        If Microsoft.VisualBasic.Left(node.Parent.Tag, 5) = "group" Then
            open_group_subcategory(node)
        Else
            open_subcategory(node.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Opens eirs on the SectionInfo row of the current section (jobid = jobidnumber and [id#] =
    ''' SecDetailId) through eirsdbconn, which close_ei closes again.
    ''' </summary>
    Public Sub findrecordSI()
        If eirsdbconn.State = ADODB.ObjectStateEnum.adStateClosed Then eirsdbconn.Open(dftprovstring & dftopenstring)
        If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then eirs.Close()
        open_key(eirs, eirsdbconn, "select * from SectionInfo Where jobid = ? And [id#] = ?", jobidnumber, SecDetailId)
    End Sub

    ''' <summary>
    ''' Puts into IdNumber the id (field 0) of the AssemblyInfo row named stra, or 0 when there is
    ''' none. airs and aidbconn are closed afterwards.
    ''' </summary>
    Public Sub findID()
        If aidbconn.State = ADODB.ObjectStateEnum.adStateClosed Then aidbconn.Open(dftprovstring & dftopenstring)
        If airs.State = ADODB.ObjectStateEnum.adStateOpen Then airs.Close()
        open_key(airs, aidbconn, "select * from AssemblyInfo where Name = ?", stra)
        If airs.BOF Then IdNumber = 0 Else IdNumber = airs.Fields(0).Value
        airs.Close()
        aidbconn.Close()
    End Sub

    ''' <summary>
    ''' Opens rs (static, optimistic) on sql through conn (opened on the estimate DB if closed),
    ''' with values taking the place of the ? marks in order: strings as text, anything else as a
    ''' number.
    ''' </summary>
    Public Sub open_key(ByVal rs As ADODB.Recordset, ByVal conn As ADODB.Connection, ByVal sql As String, ByVal ParamArray values() As Object)
        Dim cmd As New ADODB.Command
        Dim v As Object
        If conn.State = ADODB.ObjectStateEnum.adStateClosed Then conn.Open(dftprovstring & dftopenstring)
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        cmd.ActiveConnection = conn
        cmd.CommandText = sql
        For Each v In values
            If TypeOf v Is String Then
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, v))
            Else
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, CDbl(v)))
            End If
        Next
        rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
    End Sub

    ''' <summary>
    ''' Makes the chosen .est the default data source. The first [defaults] row of the estimate DB
    ''' (dftopenstring) gets field 0 = filename and field 2 = fullpath; an empty table gets a new row,
    ''' whose id (field 1) the database assigns. datasrc, datapath and DefaultDSId then follow that
    ''' row. A connection of its own is used, so dftdbconn stays as the caller left it.
    ''' </summary>
    Public Sub SaveDataSource(ByVal fullpath As String, ByVal filename As String)
        Dim dsconn As New ADODB.Connection
        Dim dsrs As New ADODB.Recordset
        dsconn.Open(dftprovstring & dftopenstring)
        dsrs.Open("select * from [defaults]", dsconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        If dsrs.BOF Then dsrs.AddNew() Else dsrs.MoveFirst()
        dsrs.Fields(0).Value = filename
        dsrs.Fields(2).Value = fullpath
        dsrs.Update()
        datasrc = filename
        datapath = fullpath
        DefaultDSId = dsrs.Fields(1).Value
        dsrs.Close()
        dsconn.Close()
    End Sub

    ''' <summary>
    ''' The amount in words as a proposal writes it: whole dollars in words and the cents as a
    ''' fraction. 1234.99 gives "One Thousand Two Hundred Thirty Four Dollars and 99/100", 0 gives
    ''' "Zero Dollars and 00/100", and a negative amount starts with "Minus".
    ''' </summary>
    Public Function Number2String(ByVal amount As Decimal) As String
        Dim ones() As String = {"", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten", "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
        Dim tens() As String = {"", "", "Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}
        Dim scales() As String = {"", " Thousand", " Million", " Billion", " Trillion"}
        Dim total As Decimal = Math.Round(Math.Abs(amount), 2)
        Dim whole As Decimal = Math.Floor(total)
        Dim cents As Integer = CInt((total - whole) * 100)
        Dim words As String = ""
        Dim part As String
        Dim grp, i As Integer
        Do While whole > 0
            grp = CInt(whole Mod 1000)
            If grp > 0 Then
                part = ""
                If grp >= 100 Then part = ones(grp \ 100) & " Hundred"
                If grp Mod 100 >= 20 Then
                    part = part & " " & tens((grp Mod 100) \ 10) & " " & ones(grp Mod 10)
                Else
                    part = part & " " & ones(grp Mod 100)
                End If
                words = Trim(part) & scales(i) & " " & words
            End If
            whole = Math.Floor(whole / 1000)
            i = i + 1
        Loop
        If words = "" Then words = "Zero"
        If amount < 0 Then words = "Minus " & words
        Return Trim(words) & " Dollars and " & Format(cents, "00") & "/100"
    End Function

    ''' <summary>
    ''' Exports the items of the current data source (datapath) to an XML file with its schema, like
    ''' the assembly and customer exports of ZalveNex. The argument is not used.
    ''' </summary>
    Public Sub convertdatasource(ByVal x As Integer)
        On Error GoTo dun
        Dim itemsds As New DataSet
        Dim itemsadapter As New System.Data.OleDb.OleDbDataAdapter
        Dim savedialog As New SaveFileDialog
        If dbestconn.State = ADODB.ObjectStateEnum.adStateOpen Then dbestconn.Close()
        dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close()
        rsest.Open("select * from items Order By SectionNumber, Tag, SubSectionNumber ,  subtag ", dbestconn)
        itemsadapter.Fill(itemsds, rsest, "items")
        close_rsest()
        savedialog.Title = "Choose Directory To Save Converted DataSource"
        savedialog.InitialDirectory = app_path
        savedialog.FileName = "datasource.xml"
        savedialog.Filter = "XML Files (*.xml)|*.xml"
        If savedialog.ShowDialog = DialogResult.OK Then
            itemsds.WriteXml(savedialog.FileName, XmlWriteMode.WriteSchema)
            MsgBox("File Created" & vbCr & vbCr & savedialog.FileName, , "ZalveNex")
        End If
        Exit Sub
dun:
        close_rsest()
        MsgBox("Unable to create File" & vbCr & vbCr & Err.Description)
    End Sub

    ''' <summary>
    ''' Exports one estimate to an .xst XML file with its schema: its EstimateInfo row, its customer,
    ''' its lines (EstimateDetail) and its assemblies and sections with their detail rows. nowatch
    ''' is set before writing, so ZalveNex's .xst watcher lets this file pass without offering to
    ''' import it.
    ''' </summary>
    Public Sub convertPC_PPC()
        On Error GoTo dun
        Dim estds As New DataSet
        Dim estadapter As New System.Data.OleDb.OleDbDataAdapter
        Dim savedialog As New SaveFileDialog
        Dim conn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim i As Integer
        Dim tables() As String = {"CustomerInfo", "EstimateDetail", "EstAsmInfo", "EstAssemblyDetail", "SectionInfo", "SectionDetail"}
        Dim sqls() As String = {"select * from [CustomerInfo] where CustomerName in (select CustomerName from [EstimateInfo] where [JobId#] = ?)", _
            "select * from [EstimateDetail] where [job id] = ? Order By Tag", "select * from [EstAsmInfo] where jobid = ?", _
            "select * from [EstAssemblyDetail] where [job id] in (select [ID#] from [EstAsmInfo] where jobid = ?) Order By Tag", _
            "select * from [SectionInfo] where jobid = ?", "select * from [SectionDetail] where [job id] in (select [id#] from [SectionInfo] where jobid = ?) Order By Tag"}
        Dim jobid As Integer = Val(InputBox("Job Id# of the estimate to export", "ZalveNex", CStr(jobidnumber)))
        If jobid = 0 Then Exit Sub
        conn.Open(dftprovstring & dftopenstring)
        open_key(rs, conn, "select * from [EstimateInfo] where [JobId#] = ?", jobid)
        If rs.BOF Then
            rs.Close()
            conn.Close()
            MsgBox("No Estimate Found.", , "ZalveNex")
            Exit Sub
        End If
        estadapter.Fill(estds, rs, "EstimateInfo")
        rs.Close()
        For i = 0 To 5
            open_key(rs, conn, sqls(i), jobid)
            estadapter.Fill(estds, rs, tables(i))
            rs.Close()
        Next
        conn.Close()
        savedialog.Title = "Choose Directory To Save Converted Estimate"
        savedialog.InitialDirectory = app_path
        savedialog.FileName = "Est" & jobid & ".xst"
        savedialog.Filter = "Estimate Files (*.xst)|*.xst"
        If savedialog.ShowDialog = DialogResult.OK Then
            nowatch = True
            estds.WriteXml(savedialog.FileName, XmlWriteMode.WriteSchema)
            MsgBox("File Created" & vbCr & vbCr & savedialog.FileName, , "ZalveNex")
        End If
        Exit Sub
dun:
        MsgBox("Unable to create File" & vbCr & vbCr & Err.Description)
    End Sub

    ''' <summary>
    ''' Imports an .xst estimate file (as convertPC_PPC writes it) as a new estimate: a new
    ''' EstimateInfo row takes the next JobId#; its lines, assemblies and sections are copied with
    ''' that id, and the assembly and section detail rows with the new ids of their assembly or
    ''' section. The customer is added when CustomerInfo has none of that name. In the shareware
    ''' version the limit on new estimates applies as in the new estimate form: none is added once
    ''' more than 15 exist.
    ''' </summary>
    Public Sub convertPPC_PC()
        On Error GoTo dun
        Dim estds As New DataSet
        Dim opendialog As New OpenFileDialog
        Dim conn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim row As DataRow
        Dim i, t, jobid As Integer
        Dim tables() As String = {"EstimateDetail", "EstAsmInfo", "EstAssemblyDetail", "SectionInfo", "SectionDetail"}
        Dim idindex() As Short = {15, 8, 15, 8, 15}
        Dim keyindex() As Short = {17, 7, 17, 7, 17}
        Dim newids As New Dictionary(Of Integer, Integer)
        opendialog.Title = "Select Estimate To Convert"
        opendialog.InitialDirectory = app_path
        opendialog.Filter = "Estimate Files (*.xst)|*.xst"
        If opendialog.ShowDialog <> DialogResult.OK Then Exit Sub
        estds.ReadXml(opendialog.FileName)
        conn.Open(dftprovstring & dftopenstring)
        rs.Open("select * from [EstimateInfo]order by [JobId#] ", conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        If shareware = True And Not rs.BOF Then
            rs.MoveLast()
            If rs.Fields(1).Value - 635 > 15 Then
                MsgBox("You have created " & CStr(rs.Fields(1).Value - 635) & " Estimates." & vbCr & "If you wish to import more you will need to Register this software.", , "ZalveNex")
                rs.Close()
                conn.Close()
                Exit Sub
            End If
        End If
        row = estds.Tables("EstimateInfo").Rows(0)
        rs.AddNew()
        For i = 0 To rs.Fields.Count - 1
            If i <> 1 Then rs.Fields(i).Value = row(i)
        Next
        rs.Update()
        jobid = rs.Fields(1).Value
        rs.Close()
        open_key(rs, conn, "select * from [CustomerInfo] where CustomerName = ?", row(0) & "")
        If rs.BOF Then
            For Each row In estds.Tables("CustomerInfo").Rows
                rs.AddNew()
                For i = 0 To rs.Fields.Count - 1
                    rs.Fields(i).Value = row(i)
                Next
                rs.Update()
            Next
        End If
        rs.Close()
        ' Field idindex is numbered by the database. Lines, assemblies and sections take the new
        ' JobId# in field keyindex; assembly and section detail rows (field 17) take the new id of
        ' the assembly or section that was added just before them.
        For t = 0 To 4
            rs.Open("select * from [" & tables(t) & "] where 1 = 0", conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            For Each row In estds.Tables(tables(t)).Rows
                rs.AddNew()
                For i = 0 To rs.Fields.Count - 1
                    If i <> idindex(t) Then rs.Fields(i).Value = row(i)
                Next
                If t = 2 Or t = 4 Then rs.Fields(17).Value = newids(row(17)) Else rs.Fields(keyindex(t)).Value = jobid
                rs.Update()
                If t = 1 Or t = 3 Then newids(row(8)) = rs.Fields(8).Value
            Next
            rs.Close()
        Next
        conn.Close()
        MsgBox("Estimate Converted" & vbCr & vbCr & "Job Id# " & jobid, , "ZalveNex")
        Exit Sub
dun:
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        If conn.State = ADODB.ObjectStateEnum.adStateOpen Then conn.Close()
        MsgBox("Unable to convert File" & vbCr & vbCr & Err.Description)
    End Sub

End Module
