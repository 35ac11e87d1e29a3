Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB

Partial Friend Class TV2Assemblys
	Inherits System.Windows.Forms.Form

#Region "Old Find Match Functions"

	''' <summary>
	''' Finds the record whose field 8 and field 9, joined by an underscore, equal the node key. The
	''' key is split at its first underscore into a section number and the remainder.
	''' </summary>
	Private Sub findcatmatch()
		str1 = nodeselected.Text
		stra = nodeselected.Name
		intx = Len(stra)

		' The key must contain an underscore, because this loop exits only when it finds one. Once
		' x passes the end of the key, Left returns the whole key and Right keeps returning its
		' last character.
		c = 1
		x = 0
		strc = ""

		Do Until c = 0

			x = x + 1
			strb = Strings.Left(stra, x)
			strx = Strings.Right(strb, 1)
			If strx = "_" Then
				c = 0
			Else
				strc = strc & strx
			End If
		Loop 

		inta = Len(strc)
		' For "3_Concrete", intx is 10, strc is "3" and inta is 1. So x = 10 - 2 = 8 and strx is
		' "Concrete". stra is then rebuilt as "3_Concrete" for comparison with field 8 and field 9
		' joined by an underscore.
		x = intx - (inta + 1)
		strx = Strings.Right(stra, x)

		'UPGRADE_WARNING: Couldn't resolve default property of object stra. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		stra = strc & "_" & strx
		open_rsest()
		' On a match the sub returns with rsest left on that record. With no match, rsest is left
		' at EOF.
		While Not rsest.EOF
			If rsest.Fields(8).Value & "_" & rsest.Fields(9).Value = stra Then
				Exit Sub
			End If
			rsest.MoveNext()
		End While
	End Sub

	''' <summary>
	''' Splits the node key into section number, section name, subsection number and subsection
	''' name. The section number comes from the first underscore and the subsection parts from the
	''' last two, so a match is only possible when the key has exactly four underscore-separated
	''' parts. An underscore inside the section name would cut that name short.
	''' </summary>
	Private Sub findsubcatmatch()
		str1 = nodeselected.Text
		stra = nodeselected.Name
		'UPGRADE_WARNING: Couldn't resolve default property of object stra. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		stra = nodeselected.Name
		intx = Len(stra)

		a = 1
		c = 1
		x = 0
		strc = ""

		' This loop scans from the right. Because a equals x on every pass, Right(stra, a - 1) is
		' the text after the last underscore. For "3_Concrete_2_Forms" (18 characters) the
		' underscore is found at x = 6, which gives "Forms" and leaves a at 7.
		Do Until c = 0

			x = x + 1
			strb = Strings.Right(stra, x)
			strx = Strings.Left(strb, 1)
			If strx = "_" Then
				c = 0
				'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strc = Strings.Right(stra, a - 1)
			End If

			a = a + 1
		Loop 

		'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		subsectionName = strc
		'UPGRADE_WARNING: Couldn't resolve default property of object stra. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		stra = Strings.Left(stra, intx - a + 1)

		' stra has just been cut to intx - a + 1 = 18 - 7 + 1 = 12 characters, "3_Concrete_2".
		' This second right-to-left scan therefore yields the subsection number "2".
		x = 0
		c = 1
		a = 1
		While c <> 0
			x = x + 1
			strb = Strings.Right(stra, x)
			strx = Strings.Left(strb, 1)
			If strx = "_" Then
				c = 0
				'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strc = Strings.Right(stra, a - 1)
			End If

			a = a + 1

		End While

		'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		subsectionNumber = strc
		'UPGRADE_WARNING: Couldn't resolve default property of object stra. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		stra = nodeselected.Name
		intx = Len(stra)

		c = 1
		x = 0
		strc = ""

		Do Until c = 0

			x = x + 1
			strb = Strings.Left(stra, x)
			strx = Strings.Right(strb, 1)
			If strx = "_" Then
				c = 0
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strc = strc & strx
			End If

		Loop 

		'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Section_Number = strc

		' x still holds the position of the first underscore, so the rightmost intx - x characters
		' are everything after it: "Concrete_2_Forms". The loop below keeps only the part up to
		' the next underscore, "Concrete".
		strx = Strings.Right(stra, intx - x)
		c = 1
		x = 0
		str1 = ""
		While c <> 0
			x = x + 1
			strb = Strings.Left(strx, x)
			str2 = Strings.Right(strb, 1)
			If str2 = "_" Then
				c = 0
			Else
				str1 = str1 & str2
			End If
		End While

		strx = str1
		section_Name = strx

		nd = nodeselected
		open_rsestSql()
		'UPGRADE_WARNING: Couldn't resolve default property of object stra. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		stra = Section_Number & "_" & section_Name & "_" & subsectionNumber & "_" & subsectionName
		' A null field 13 or 14 is replaced by "_". This keeps the row key in the same four-part
		' shape as the parsed node key rather than depending on how a null value concatenates.
		While Not rsest.EOF
			If Not IsDBNull(rsest.Fields(13).Value) Then
				'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(). Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strc = rsest.Fields(13).Value
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strc = "_"
			End If
			If Not IsDBNull(rsest.Fields(14).Value) Then
				'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(). Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Couldn't resolve default property of object strd. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strd = rsest.Fields(14).Value
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object strd. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strd = "_"
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object stra. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object strd. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object nodekey. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			nodekey = rsest.Fields(8).Value & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd
			'UPGRADE_WARNING: Couldn't resolve default property of object nodekey. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object stra. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If nodekey = stra Then
				' Returns with rsest on the row whose four-part key equals the node key. With no
				' match, rsest ends at EOF.
				Exit Sub
			End If
			rsest.MoveNext()
		End While
	End Sub

	''' <summary>
	''' Only computes the section number into strc and the rest of the key into strx. It does not
	''' open or move any recordset.
	''' </summary>
	Private Sub findcat()
		str1 = nodeselected.Text
		stra = nodeselected.Name
		intx = Len(stra)

		c = 1
		x = 0
		strc = ""

		Do Until c = 0

			x = x + 1
			strb = Strings.Left(stra, x)
			strx = Strings.Right(strb, 1)
			If strx = "_" Then
				c = 0
			Else
				strc = strc & strx
			End If
		Loop 

		inta = Len(strc)



		x = intx - (inta + 1)
		strx = Strings.Right(stra, x)

	End Sub

	''' <summary>
	''' Matches on a ten-part key built from fields 8, 0, 3 and 9, then 13 to 18. The node key must
	''' be built the same way, in the same field order and with the same placeholders for nulls, or
	''' no row will match.
	''' </summary>
	Private Sub findmatch()

		str1 = nodeselected.Text
		stra = nodeselected.Name
		intx = Len(stra)

		c = 1
		x = 0
		strc = ""

		Do Until c = 0

			x = x + 1
			strb = Strings.Left(stra, x)
			strx = Strings.Right(strb, 1)
			If strx = "_" Then
				c = 0
			Else
				strc = strc & strx
			End If
		Loop 


		' In ADO, state 0 is closed. The shared connection is opened on first use and reused
		' afterwards.
		If dbestconn.State = 0 Then
			dbestconn.Open(dftprovstring & "Data Source=" & datapath)
		End If

		' In ADO, state 1 is open. The recordset is closed first because calling Open on a
		' Recordset that is already open raises an error.
		If rsest.State = 1 Then
			rsest.Close()
		End If

		' CShort throws when the section number text is not numeric or lies outside -32768 to
		' 32767. Rows come back ordered by section, Tag, subsection and subtag. When several rows
		' build the same key, the first one in this order is the one selected.
		rsest.Open("select * from items where SectionNumber = " & CShort(strc) & " Order By " & " SectionNumber, Tag, SubSectionNumber, subtag", dbestconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

		rsest.MoveFirst()
		While Not rsest.EOF


			' A null field 3 becomes a single space, not the "_" used for the other nullable
			' fields. Node keys must use the same placeholder here.
			If IsDBNull(rsest.Fields(3).Value) = True Then
				str3 = " "
			Else
				str3 = rsest.Fields(3).Value
			End If

			If Not IsDBNull(rsest.Fields(13).Value) Then
				'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(). Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strc = rsest.Fields(13).Value
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strc = "_"
			End If
			If Not IsDBNull(rsest.Fields(14).Value) Then
				'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(). Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Couldn't resolve default property of object strd. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strd = rsest.Fields(14).Value
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object strd. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strd = "_"
			End If
			If Not IsDBNull(rsest.Fields(15).Value) Then
				'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(). Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				str2 = rsest.Fields(15).Value
			Else
				str2 = "_"
			End If
			' Fields 17 and 18 are read only when field 16 is not null. Otherwise all three take
			' "_" together.
			If Not IsDBNull(rsest.Fields(16).Value) Then
				'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(). Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				stre = rsest.Fields(16).Value
				'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(). Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strg = rsest.Fields(17).Value
				'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(). Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strf = rsest.Fields(18).Value
			Else
				stre = "_"
				strg = "_"
				strf = "_"
			End If

			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(16).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(17).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(18).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(15).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(14).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(13).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(9).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(0).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object strf. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object str2. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object strd. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object str3. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(8).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object str1. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			str1 = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
			'UPGRADE_WARNING: Couldn't resolve default property of object str1. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object stra. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If str1 = stra Then
				' Returns with rsest positioned on the matching row. If no row matches, the loop
				' ends with rsest at EOF.
				Exit Sub
			End If

			rsest.MoveNext()
		End While
	End Sub

	''' <summary>
	''' Performs the same match as findmatch, but the query is ordered without Tag. That changes
	''' which of several equal-key rows is met first and which rows follow the selected one.
	''' </summary>
	Private Sub findmatch_ordersubtag()

		str1 = nodeselected.Text
		stra = nodeselected.Name
		intx = Len(stra)

		c = 1
		x = 0
		strc = ""

		Do Until c = 0

			x = x + 1
			strb = Strings.Left(stra, x)
			strx = Strings.Right(strb, 1)
			If strx = "_" Then
				c = 0
			Else
				strc = strc & strx
			End If
		Loop 

		' intx is reused here. It held the key length and now holds the section number as a Short,
		' and the conversion throws on non-numeric text or values outside the Short range.
		intx = CShort(strc)

		If dbestconn.State = 0 Then
			dbestconn.Open(dftprovstring & "Data Source=" & datapath)
		End If

		If rsest.State = 1 Then
			rsest.Close()
		End If

		' The section number goes into the query text as a number. Only rows of that section are
		' scanned.
		rsest.Open("select * from items where SectionNumber = " & intx & " Order By " & " SectionNumber, SubSectionNumber, subtag", dbestconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
		rsest.MoveFirst()
		While Not rsest.EOF

			If IsDBNull(rsest.Fields(3).Value) = True Then
				str3 = " "
			Else
				str3 = rsest.Fields(3).Value
			End If

			If Not IsDBNull(rsest.Fields(13).Value) Then
				'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(). Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strc = rsest.Fields(13).Value
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strc = "_"
			End If
			If Not IsDBNull(rsest.Fields(14).Value) Then
				'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(). Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Couldn't resolve default property of object strd. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strd = rsest.Fields(14).Value
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object strd. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strd = "_"
			End If
			If Not IsDBNull(rsest.Fields(15).Value) Then
				'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(). Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				str2 = rsest.Fields(15).Value
			Else
				str2 = "_"
			End If
			If Not IsDBNull(rsest.Fields(16).Value) Then
				'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(). Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				stre = rsest.Fields(16).Value
				'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(). Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strg = rsest.Fields(17).Value
				'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(). Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				strf = rsest.Fields(18).Value
			Else
				stre = "_"
				strg = "_"
				strf = "_"
			End If

			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(16).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(17).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(18).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(15).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(14).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(13).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(9).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(0).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object strf. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object str2. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object strd. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object strc. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object str3. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object rsest.Fields(8).Value. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object str1. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			str1 = rsest.Fields(8).Value & "_" & rsest.Fields(0).Value & "_" & str3 & "_" & rsest.Fields(9).Value & "_" & strc & "_" & strd & "_" & str2 & "_" & stre & "_" & strg & "_" & strf
			'UPGRADE_WARNING: Couldn't resolve default property of object str1. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object stra. Click for more: 'ms-help://MS.VSCC.v10.en/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If str1 = stra Then
				Exit Sub
			End If
			rsest.MoveNext()
		End While
	End Sub
#End Region

End Class
