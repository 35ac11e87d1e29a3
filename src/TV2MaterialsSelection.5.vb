' Upgrades the estimate database's items table to the current column layout, and opens the items
' for a tree group node. datasource_update reopens the shared connection, counts the fields in
' items and adds three group columns when it finds 16. disect_group_tag splits the node key into
' section number, section name, group number and group name, using underscores, and stores them in
' shared fields. open_group reads those fields to filter its query.
Option Strict Off
Option Explicit On
Imports ADODB
Imports VB = Microsoft.VisualBasic
Partial Friend Class TV2MaterialsSelection
	Inherits System.Windows.Forms.Form

    Private Sub datasource_update()

        On Error GoTo err_

        If dbestconn.State = 1 Then dbestconn.Close()
        If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        If rsest.State = 1 Then rsest.Close()
        rsest.Open("select * from items", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)
        inta = rsest.Fields.Count

        ' Sixteen fields means the three group columns are missing. After these ALTERs the table
        ' has 19 fields, the only other count that is accepted.
        If inta = 16 Then

            ' We found an old version file - update it
            If rsest.State = 1 Then rsest.Close()
            rsest.Open("Alter Table items Add Column GroupNumber Integer ", dbestconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If rsest.State = 1 Then rsest.Close()
            rsest.Open("Alter Table items Add Column GroupName Text(35) ", dbestconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If rsest.State = 1 Then rsest.Close()
            rsest.Open("Alter Table items Add Column GroupTag Integer ", dbestconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

        Else
            If inta <> 19 Then
                MsgBox("Unreconized Data Format")
                GoTo L0
            End If
        End If

' Both the normal path and the error path end here, so the recordset and connection are always
' closed.
L0:
        If rsest.State = 1 Then rsest.Close()
        If dbestconn.State = 1 Then dbestconn.Close()
        Exit Sub

err_:
        MsgBox(Err.Description)
        GoTo L0
    End Sub


	Public Sub open_group(ByVal groupnode_tag As String)

		disect_group_tag((groupnode_tag))
		intx = CShort(GroupNumber)
		inta = Section_Number
		If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
		If rsest.State = 1 Then rsest.Close()
		' The recordset stays open for callers, sorted by subsection and then subtag.
		rsest.Open("select * from [items]" & " where [SectionNumber] = " & inta & " and [GroupNumber] = " & intx & " Order By   subsectionnumber,subtag", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

	End Sub

	Public Sub disect_group_tag(ByVal group_tag As String)

		Get_Node_Key(group_tag)

		stra = node_key
		intx = Len(stra)
		inta = 1
		inty = 0
		Dim inti As Integer = 0
		c = 1
		strc = ""
		' Scans from the right until it meets an underscore, taking the text after it as the group
		' name. For the key "3_Walls_7_Studs" it gives "Studs", and inta ends at 7.
		Do While c
			inti = inti + 1
			strb = VB.Right(stra, inti)
			strx = VB.Left(strb, 1)
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, inta - 1)
			End If
			inta = inta + 1
		Loop 
		GroupName = strc
		' Left(key, 15-7+1) gives "3_Walls_7", so the next scan finds the group number, 7.
		stra = VB.Left(stra, intx - inta + 1)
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
		GroupNumber = CShort(strc)
		stra = node_key
		intx = Len(stra)
		c = 1
		inty = 0
		strc = ""
		' Reads from the left up to the first underscore to get the section number, 3.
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
		' The rest of the key, "Walls_7_Studs", gives the section name, "Walls".
		strx = VB.Right(stra, intx - inty)
		c = 1
		inti = 0
		str1 = ""
		Do While c
			inti = inti + 1
			strb = VB.Left(strx, inti)
			str2 = VB.Right(strb, 1)
			If str2 = "_" Then
				c = 0
			Else
				str1 = str1 & str2
			End If
		Loop 
		section_Name = str1
	End Sub

    
End Class
