' Lets the user map the columns of the already-open recordset rsest onto nine slots, one per
' Combo1 entry. On load, List1(0) gets each column's header and List1(1) gets the first data row's
' values. The grid previews the rows, and every combo lists all headers plus "None", with combo 8
' also offering "Auto". OK stores the nine selected indexes in someint before closing; Cancel sets
' cancelled and closes rsest, eddbconn and rsExl if they are open. The grid and lists stay
' disabled until combo 0 is entered.
Option Strict Off
Option Explicit On
Friend Class DefineDataRelationships
    Inherits System.Windows.Forms.Form
    Const cb_err As Integer = -1
    Const cb_findstring As Integer = &H14C
    Const cb_showdropdown As Integer = &H14F
    Private Declare Function SendMessageStr Lib "user32" Alias "SendMessageA" (ByVal hwin As Integer, ByVal wMsq As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer
    ''' <summary>
    ''' Any text change moves focus to the next combo, wrapping from 8 back to 0, and enables OK;
    ''' for example, editing combo 3 sends focus to combo 4.
    ''' </summary>
    Private Sub Combo1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.TextChanged
        Dim Index As Short = Combo1.GetIndex(eventSender)
        intx = Index
        intx = intx + 1
        If Index = 8 Then
            intx = 0
        End If
        Combo1(intx).Focus()
        Command1(0).Enabled = True
    End Sub
    Private Sub Combo1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.Enter
        Dim Index As Short = Combo1.GetIndex(eventSender)
        ' Entering combo 0 is what unlocks combos 1 to 8, the grid and both lists, which Load
        ' leaves disabled.
        If Index = 0 Then
            For a = 1 To 8
                Combo1(a).Enabled = True
            Next
            MSHFlexGrid1.Enabled = True
            List1(0).Enabled = True
            List1(1).Enabled = True
        End If
        ' Highlights the focused combo; Leave restores the window colour.
        Combo1(Index).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
    End Sub
    Private Sub Combo1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.Leave
        Dim Index As Short = Combo1.GetIndex(eventSender)
        Combo1(Index).BackColor = System.Drawing.SystemColors.Window
    End Sub
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim Index As Short = Command1.GetIndex(eventSender)
        If Index = 1 Then
            cancelled = True
            If rsest.State = 1 Then rsest.Close()
            If eddbconn.State = 1 Then eddbconn.Close()
            If rsExl.State = 1 Then rsExl.Close()
            Me.Close()
        Else
            ' Leaves intx as the index of the last field.
            intx = rsest.Fields.Count - 1
            ' someint(0 to 8) receives each combo's SelectedIndex, which equals a column position
            ' for header entries, the field count for "None", and field count plus one for "Auto"
            ' on combo 8; with 5 fields, None is 5 and Auto is 6.
            ReDim someint(8)
            For a1 = 0 To 8
                someint(a1) = Combo1(a1).SelectedIndex
            Next
            Me.Close()
        End If
    End Sub
    Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
        Dim Index As Short = Command1.GetIndex(eventSender)
        Command1(Index).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
    End Sub
    Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
        Dim Index As Short = Command1.GetIndex(eventSender)
        Command1(Index).BackColor = System.Drawing.SystemColors.Window
    End Sub
    Private Sub DefineDataRelationships_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Any error jumps to the handler, which only clears it, so the form can open partly
        ' filled.
        On Error GoTo errHandler
        intx = rsest.Fields.Count
        ' VB array bounds give intx+1 slots, but only indexes 0 to intx-1 are used.
        Dim hdr(intx) As String
        Dim hdrone(intx) As String
        ' For .xls sources the first record's values act as column headers; otherwise the field
        ' names are used. Empty header cells become "Blank" plus the column index.
        If InStr(strc, ".xls") Then
            For a1 = 0 To intx - 1
                If Not IsDBNull(rsest.Fields(a1).Value) Then
                    hdr(a1) = rsest.Fields(a1).Value
                Else
                    hdr(a1) = "Blank" & a1
                End If
            Next
        Else
            For a2 = 0 To intx - 1
                If Not IsDBNull(rsest.Fields(a2).Name) Then
                    hdr(a2) = rsest.Fields(a2).Name
                Else
                    hdr(a2) = "Blank " & a2
                End If
            Next
        End If
        ' For .xls sources, sample data starts at the second record, since the first holds the
        ' column names. Other sources start at the first record.
        rsest.MoveFirst()
        If InStr(strc, ".xls") Then rsest.MoveNext()
        For a1 = 0 To intx - 1
            If Not IsDBNull(rsest.Fields(a1).Value) Then
                hdrone(a1) = rsest.Fields(a1).Value
            Else
                hdrone(a1) = ""
            End If
        Next
        ' Each list row pairs a header with its sample value at the same index.
        BringToFront()
        List1(0).Items.Clear()
        List1(1).Items.Clear()
        For a2 = 0 To intx - 1
            List1(0).Items.Add(hdr(a2))
            List1(1).Items.Add(hdrone(a2))
        Next
        intx = rsest.Fields.Count
        MSHFlexGrid1.Cols = intx - 1
        MSHFlexGrid1.Rows = 2
        MSHFlexGrid1.FixedRows = 1
        MSHFlexGrid1.FixedCols = 0
        MSHFlexGrid1.Clear()
        stra = ""
        For a1 = 0 To intx - 1
            stra = stra & hdr(a1) & "|"
        Next
        MSHFlexGrid1.FormatString = stra
        For a1 = 0 To intx - 1
            MSHFlexGrid1.set_ColWidth(a1, 1600)
        Next
        ' AddItem appends after the header row and the blank row set by Rows = 2, so the first
        ' appended row lands at index 2, which inta tracks for TextMatrix.
        inta = 2
        intx = rsest.Fields.Count
        intb = 0
        rsest.MoveFirst()
        If InStr(strc, ".xls") Then rsest.MoveNext()
        Do While Not rsest.EOF
            b1 = b1 + 1
            MSHFlexGrid1.AddItem(CStr(inta - 1))
            For a2 = 0 To intx - 1
                If Not IsDBNull(rsest.Fields(a2).Value) Then
                    MSHFlexGrid1.set_TextMatrix(inta, a2, rsest.Fields(a2).Value)
                Else
                    MSHFlexGrid1.set_TextMatrix(inta, a2, "")
                End If
            Next
            inta = inta + 1
            rsest.MoveNext()
            ' The preview stops at the end of the records or once the counter b1 passes 60.
            If b1 > 60 Then Exit Do
        Loop
        For b1 = 0 To 8
            Combo1(b1).Items.Clear()
        Next
        For a1 = 0 To intx - 1
            For b1 = 0 To 8
                Combo1(b1).Items.Add(hdr(a1))
            Next
        Next
        For b1 = 0 To 8
            Combo1(b1).Items.Add("None")
        Next
        Combo1(8).Items.Add("Auto")
        ' Each combo defaults to its last entry, "None" for 0 to 7 and "Auto" for 8.
        Combo1(0).SelectedIndex = Combo1(0).Items.Count - 1
        Combo1(1).SelectedIndex = Combo1(1).Items.Count - 1
        Combo1(2).SelectedIndex = Combo1(2).Items.Count - 1
        Combo1(3).SelectedIndex = Combo1(3).Items.Count - 1
        Combo1(4).SelectedIndex = Combo1(4).Items.Count - 1
        Combo1(5).SelectedIndex = Combo1(5).Items.Count - 1
        Combo1(6).SelectedIndex = Combo1(6).Items.Count - 1
        Combo1(7).SelectedIndex = Combo1(7).Items.Count - 1
        Combo1(8).SelectedIndex = Combo1(8).Items.Count - 1
        ' OK stays disabled until a combo's text changes.
        Command1(0).Enabled = False
        MSHFlexGrid1.Enabled = False
        List1(0).Enabled = False
        List1(1).Enabled = False
        Exit Sub
errHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The size captured here is reapplied when resizing ends.
    ''' </summary>
    Private Sub DefineDataRelationships_ResizeBegin(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        sizee = Me.Size
    End Sub
    Private Sub DefineDataRelationships_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Restoring the saved size undoes any resize the user makes.
        Me.Size = sizee
    End Sub
    Private Sub _Command1_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Command1_0.Click

    End Sub

End Class
