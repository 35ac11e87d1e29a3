' Splits the node key for a group tag into group name, group number, section number and section
' name, and stores them in shared form fields.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class TV2Sections
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' For a key like 3_Intro_12_Main this sets GroupName Main, GroupNumber 12, Section_Number 3,
	''' section_Name Intro; each scan ends only at an underscore.
	''' </summary>
	Public Sub disect_group_tag(ByVal group_tag As String)
		
		Dim charCount As Integer
		
		get_node_key(group_tag)
		stra = node_key
		intx = Len(stra)
		inta = 1
		inty = 0
		charCount = 0
		c = 1
		strc = ""
		While c <> 0
			charCount = charCount + 1
			strb = VB.Right(stra, charCount)
			strx = VB.Left(strb, 1)
			If strx = "_" Then
				c = 0
				' inta equals charCount here, so this takes the text after the last underscore.
				strc = VB.Right(stra, inta - 1)
			End If
			inta = inta + 1
		End While
		GroupName = strc
		
		' inta is one past the underscore, so this drops the group name and its underscore.
		stra = VB.Left(stra, intx - inta + 1)
		inty = 0
		c = 1
		b = 1
		
		While c <> 0
			inty = inty + 1
			strb = VB.Right(stra, inty)
			strx = VB.Left(strb, 1)
			
			If strx = "_" Then
				c = 0
				strc = VB.Right(stra, b - 1)
			End If
			
			a = a + 1
			b = b + 1
		End While
		' CShort drops leading zeros, so 007 becomes 7.
		GroupNumber = CStr(CShort(strc))
		stra = node_key
		intx = Len(stra)
		c = 1
		inty = 0
		strc = ""
		While c <> 0
			inty = inty + 1
			strb = VB.Left(stra, inty)
			strx = VB.Right(strb, 1)
			If strx = "_" Then
				c = 0
			Else
				strc = strc & strx
			End If
		End While
		Section_Number = CShort(strc)
		
		' inty is the first underscore's position, so this keeps the text after it.
		strx = VB.Right(stra, intx - inty)
		c = 1
		charCount = 0
		str1 = ""
		
		While c <> 0
			charCount = charCount + 1
			strb = VB.Left(strx, charCount)
			str2 = VB.Right(strb, 1)
			If str2 = "_" Then
				c = 0
			Else
				str1 = str1 & str2
			End If
		End While
		
		section_Name = str1
		
	End Sub
	
End Class
