' Handles the menu commands and in-place text boxes of a tree of estimate nodes, where a Tag
' prefix of "category", "subcategory", "group", "mdb" or "part" decides which items records a
' command reaches. Pricing and tax commands first show GroupModificationForm and stop if the
' shared flag cancelled comes back True. They then load the node's items into the shared recordset
' rsest over dbestconn, rewrite one field per record and close both. Font commands save a font
' choice into the first row of the fonts table and apply it to TreeView3. The catalog and
' description boxes edit the selected node, turning its records into saved values.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Public Class TV3
	Inherits System.Windows.Forms.Form
	'**********************************************************************************************
	'PROJECT .....................Estimating Lite
	'FILE NAME ...................TV3.frm
	'
	'DESCRIPTION..................TV3 is the treeview used for the original estimating program.
	'
	'ROUTINES.......TV3 Functions And Subroutines
	'
	'   findmatch_ordersubtag(..Finds best match for item_node_x
	'   mnuMatPricing_Click(....Modifies Material pricing
	'   mnuMediumFonts.........Sets TV3 tree font Medium
	'   mnuSmallFonts..........Sets TV3 tree font Small
	'   mnutaxrevision_Click(..Changes taxes after the fact of estimate completion
	'   txtCatalogNo_KeyPress.Pressing enter in text box moves to the unit box
	'   txtCatalogNo_LostFocus.When text box loses focus, info is saved
	'   txtDescription_Enter...Modifies screen for editing
	'
	'**********************************************************************************************
	
	Private Sub findmatch_ordersubtag(ByVal item_node_x As TreeNode)
		'----------find subcategory of match---------------------
		open_subcategory(CStr(item_node_x.Parent.Tag))
		'---------------get subtag of child---------------------
		get_node_key(CStr(item_node_x.Tag))
		' stra now holds the key that get_node_key left in node_key, and the loop below compares
		' each record against it.
		stra = node_key
		'-------------------------------------------------------
		stra = node_key
		' The scan starts from the first record of whatever open_subcategory left in rsest. It
		' returns with rsest still open and sitting on the first record where get_string yields a
		' str1 equal to stra. If nothing matches, rsest is left at EOF.
		rsest.MoveFirst()
		X = CShort(rsest.RecordCount)
		Do While rsest.EOF = False
            get_string()
            If str1 = stra Then
                Exit Sub
            End If
            rsest.MoveNext()
        Loop

    End Sub

    ''' <summary>
    ''' Opening this menu also runs the full pricing command, not only clicking it.
    ''' </summary>
    Public Sub mnuMatPricing_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMatPricing.Popup
        mnuMatPricing_Click(eventSender, eventArgs)
    End Sub
    Public Sub mnuMatPricing_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMatPricing.Click
        '-------------------------------------------------------------
        'Modifies material pricing
        '-------------------------------------------------------------
        If Strings.Left(nodeselected1.Tag, 8) <> "category" And Strings.Left(nodeselected1.Tag, 11) <> "subcategory" And Strings.Left(nodeselected1.Tag, 5) <> "group" And Strings.Left(nodeselected1.Tag, 3) <> "mdb" Then
            ' Nodes whose tag starts with any other prefix, such as "part", are ignored.
            ' "subcategory" does not begin with "category", so the two prefixes never overlap in
            ' the branches below.
            Exit Sub
        End If
        ' str4 is shared state set before the dialog opens. The tax command sets "Taxes" in the
        ' same place.
        str4 = "MatPricing"
        ' Reset before the dialog so that only the dialog can turn this into a cancellation.
        cancelled = False
        GroupModificationForm.ShowDialog()
        If cancelled = True Then Exit Sub
        nd1a = nodeselected1


        ' mdb is tested first and each branch is exclusive. Every branch loops over rsest, changes
        ' field 5 in place, then closes rsest and dbestconn.
        If Strings.Left(nodeselected1.Tag, 3) = "mdb" Then
            nd1a = nodeselected1
            open_rsestSqlmdb()
            rsest.MoveFirst()
            Do While rsest.EOF = False
                ' Records with a null field 3 or field 5 are skipped entirely.
                If IsDBNull(rsest.Fields(3).Value) = False AndAlso IsDBNull(rsest.Fields(5).Value) = False Then
                    ' Field 5 is scaled by txtMCvaluee percent. For example, 200 with a value of
                    ' 10 becomes 200 + 20 = 220 when MathOp is "ADD". Any other MathOp subtracts
                    ' instead, giving 180.
                    If MathOp = "ADD" Then
                        stra = rsest.Fields(8).Value & rsest.Fields(9).Value
                        If IsDBNull(rsest.Fields(5).Value) = False Then
                            rsest.Fields(5).Value = rsest.Fields(5).Value + (rsest.Fields(5).Value * (txtMCvaluee / 100))
                        End If
                    Else
                        If IsDBNull(rsest.Fields(5).Value) = False Then
                            rsest.Fields(5).Value = rsest.Fields(5).Value - (rsest.Fields(5).Value * (txtMCvaluee / 100))
                        End If
                    End If
                End If
                ' Under ADO's optimistic locking, moving off an edited record saves the pending
                ' change, so there is no explicit Update call.
                rsest.MoveNext()
            Loop
            rsest.Close()
            dbestconn.Close()
        ElseIf Strings.Left(nodeselected1.Tag, 8) = "category" Then
            nd1a = nodeselected1
            ' open_rsestSql is expected to leave rsest open on this category's items, because it
            ' is used with no Open call here.
            open_rsestSql()
            rsest.MoveFirst()
            Do While rsest.EOF = False
                If IsDBNull(rsest.Fields(3).Value) = False AndAlso IsDBNull(rsest.Fields(5).Value) = False Then
                    If MathOp = "ADD" Then
                        stra = rsest.Fields(8).Value & rsest.Fields(9).Value
                        If IsDBNull(rsest.Fields(5).Value) = False Then
                            rsest.Fields(5).Value = rsest.Fields(5).Value + (rsest.Fields(5).Value * (txtMCvaluee / 100))
                        End If
                    Else
                        If IsDBNull(rsest.Fields(5).Value) = False Then
                            rsest.Fields(5).Value = rsest.Fields(5).Value - (rsest.Fields(5).Value * (txtMCvaluee / 100))
                        End If
                    End If
                End If

                rsest.MoveNext()
            Loop
            rsest.Close()
            dbestconn.Close()
        ElseIf Strings.Left(nodeselected1.Tag, 5) = "group" Then

            ' A State of 0 means closed. dftprovstring is also set by the font commands, so the
            ' connection string depends on that shared value.
            If dbestconn.State = 0 Then
                dbestconn.Open(dftprovstring & "Data Source=" & datapath)
            End If
            ' A recordset left open by an earlier command must be closed before rsest can be
            ' reopened with a new query.
            If rsest.State = 1 Then rsest.Close()
            disect_group_tag(nodeselected1.Tag)
            ' Section_Number and GroupNumber are read right after disect_group_tag processes the
            ' tag. The numbers are concatenated straight into the SQL text.
            rsest.Open("select * from items where SectionNumber = " & Section_Number & _
                       "  And GroupNumber = " & GroupNumber & " Order By  tag ", _
                        dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            rsest.MoveFirst()
            Do While rsest.EOF = False
                ' Unlike the mdb and category branches, only field 3 is checked here. The inner
                ' test still leaves a null price untouched.
                If IsDBNull(rsest.Fields(3).Value) = False Then
                    If MathOp = "ADD" Then
                        stra = rsest.Fields(8).Value & rsest.Fields(9).Value
                        If IsDBNull(rsest.Fields(5).Value) = False Then
                            rsest.Fields(5).Value = rsest.Fields(5).Value + (rsest.Fields(5).Value * (txtMCvaluee / 100))
                        End If
                    Else
                        If IsDBNull(rsest.Fields(5).Value) = False Then
                            rsest.Fields(5).Value = rsest.Fields(5).Value - (rsest.Fields(5).Value * (txtMCvaluee / 100))
                        End If
                    End If
                End If
                rsest.MoveNext()
            Loop
            rsest.Close()
            dbestconn.Close()
        ElseIf Strings.Left(nodeselected1.Tag, 11) = "subcategory" Then

            If dbestconn.State = 0 Then
                dbestconn.Open(dftprovstring & "Data Source=" & datapath)
            End If
            If rsest.State = 1 Then rsest.Close()
            ' No Open call follows, so get_open_string is what leaves rsest open on this
            ' subcategory's items before MoveFirst.
            get_open_string(nodeselected1)
            rsest.MoveFirst()
            Do While rsest.EOF = False
                If IsDBNull(rsest.Fields(3).Value) = False Then
                    If MathOp = "ADD" Then
                        stra = rsest.Fields(8).Value & rsest.Fields(9).Value
                        If IsDBNull(rsest.Fields(5).Value) = False Then
                            rsest.Fields(5).Value = rsest.Fields(5).Value + (rsest.Fields(5).Value * (txtMCvaluee / 100))
                        End If
                    Else
                        If IsDBNull(rsest.Fields(5).Value) = False Then
                            rsest.Fields(5).Value = rsest.Fields(5).Value - (rsest.Fields(5).Value * (txtMCvaluee / 100))
                        End If
                    End If
                End If
                rsest.MoveNext()
            Loop
            rsest.Close()
            dbestconn.Close()
        End If
    End Sub
    ''' <summary>
    ''' As with pricing, opening this menu applies the font change immediately.
    ''' </summary>
    Public Sub mnuMediumFnts_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMediumFnts.Popup
        mnuMediumFnts_Click(eventSender, eventArgs)
    End Sub
    Public Sub mnuMediumFnts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMediumFnts.Click
        '-------------------------------------------------------------
        'Set Font Style to Medium Small
        '-------------------------------------------------------------
        stra = app_path
        ' Resume Next lets each later statement run even after an error. Only the specific error
        ' number checked below is reported.
        On Error Resume Next
        openstring = "data Source=" & app_path & "sosdft.mdb"
        ' This overwrites the shared provider prefix that the group and subcategory branches use
        ' to open dbestconn.
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring & openstring)
        ' When opening the settings database fails with this error, the user is told and End
        ' terminates the whole application.
        If Err.Number = -2147467259 Then
            MsgBox("Unable To Find Installed Files!")
            Err.Clear()
            End
        End If
        ' The recordset is not moved after opening, so only the first row of fonts is rewritten.
        ' If the table is empty, the field writes fail and are skipped under Resume Next.
        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        dftrs.Fields(0).Value = "Small Fonts"
        ' Size 7 for this command. The small-font command stores 6 instead, and the tree font is
        ' set to match what was saved.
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
    Public Sub mnuSmallFnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSmallFnt.Click
        '---------------------------------------------------------------
        'Set Font Style to Small Small
        '---------------------------------------------------------------
        stra = app_path
        ' Same sequence as the medium command, but it saves and applies size 6.
        On Error Resume Next
        openstring = "data Source=" & app_path & "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring & openstring)
        If Err.Number = -2147467259 Then
            MsgBox("Unable To Find Installed Files!" & vbCrLf & vbCrLf & "Please Reinstall Fabrikam Suite" & vbCrLf & vbCrLf & "Be Sure To Install To The Default Directory")
            Err.Clear()
            End
        End If
        dftrs.Open("select * from [fonts]", dftdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        dftrs.Fields(0).Value = "Small Fonts"
        dftrs.Fields(1).Value = 6
        dftrs.Update()
        dftrs.Close()
        dftdbconn.Close()
        TreeView3.Font = VB6.FontChangeName(TreeView3.Font, "Small Fonts")
        TreeView3.Font = VB6.FontChangeSize(TreeView3.Font, 6)
    End Sub
    ''' <summary>
    ''' Opening this menu runs the tax revision directly.
    ''' </summary>
    Public Sub mnutaxrevision_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnutaxrevision.Popup
        mnutaxrevision_Click(eventSender, eventArgs)
    End Sub
    ''' <summary>
    ''' Unlike the pricing command, this has an error handler, so a failure such as MoveFirst on an
    ''' empty result goes to L0.
    ''' </summary>
    Public Sub mnutaxrevision_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnutaxrevision.Click
        '------------------------------------------------------
        'Sets the tax of the items under the selected node
        '------------------------------------------------------
        On Error GoTo L0
        str4 = "Taxes"
        If Strings.Left(nodeselected1.Tag, 8) <> "category" And Strings.Left(nodeselected1.Tag, 11) <> "subcategory" And Strings.Left(nodeselected1.Tag, 5) <> "group" And Strings.Left(nodeselected1.Tag, 3) <> "mdb" Then
            Exit Sub
        End If
        cancelled = False
        GroupModificationForm.ShowDialog()
        If cancelled = True Then Exit Sub
        ' Every branch writes txtTaxvaluee into field 7 of each record whose field 3 is not null.
        ' Null descriptions are left alone.
        nd1a = nodeselected1

        If Strings.Left(nodeselected1.Tag, 3) = "mdb" Then
            open_rsestSqlmdb()
            rsest.MoveFirst()
            Do While rsest.EOF = False
                If IsDBNull(rsest.Fields(3).Value) = False Then
                    rsest.Fields(7).Value = txtTaxvaluee
                End If
                rsest.MoveNext()
            Loop
            rsest.Close()
            dbestconn.Close()
        ElseIf Strings.Left(nodeselected1.Tag, 8) = "category" Then
            open_rsestSql()
            rsest.MoveFirst()
            Do While rsest.EOF = False
                If IsDBNull(rsest.Fields(3).Value) = False Then
                    rsest.Fields(7).Value = txtTaxvaluee
                End If
                rsest.MoveNext()
            Loop
            rsest.Close()
            dbestconn.Close()
        ElseIf Strings.Left(nodeselected1.Tag, 5) = "group" Then
            If dbestconn.State = 0 Then
                dbestconn.Open(dftprovstring & "Data Source=" & datapath)
            End If
            If rsest.State = 1 Then rsest.Close()
            disect_group_tag(nodeselected1.Tag)
            ' The same section and group filter as pricing is used, but this query orders by
            ' subtag rather than tag.
            rsest.Open("select * from items where SectionNumber = " & Section_Number & _
                       "  And groupNumber = " & GroupNumber & " Order By  subtag ", _
                        dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            rsest.MoveFirst()
            Do While rsest.EOF = False
                If IsDBNull(rsest.Fields(3).Value) = False Then
                    rsest.Fields(7).Value = txtTaxvaluee
                End If
                rsest.MoveNext()
            Loop
            rsest.Close()
            dbestconn.Close()
        ElseIf Strings.Left(nodeselected1.Tag, 11) = "subcategory" Then
            If dbestconn.State = 0 Then
                dbestconn.Open(dftprovstring & "Data Source=" & datapath)
            End If
            If rsest.State = 1 Then rsest.Close()
            get_open_string(nodeselected1)
            rsest.MoveFirst()
            Do While rsest.EOF = False
                If IsDBNull(rsest.Fields(3).Value) = False Then
                    rsest.Fields(7).Value = txtTaxvaluee
                End If
                rsest.MoveNext()
            Loop
            rsest.Close()
            dbestconn.Close()
        End If
        ' Exit here so a successful run does not fall into the error handler.
        Exit Sub
L0:
        MsgBox("An Error Occured And The Process Was Aborted.", MsgBoxStyle.OkOnly, "FabrikamSuite")
        ' Each object is closed only if it is still open, since the failure may have happened
        ' before or after either was opened.
        If rsest.State = 1 Then rsest.Close()
        If dbestconn.State = 1 Then dbestconn.Close()
    End Sub
    Private Sub txtCatalogno_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCatalogNo.Enter
        '----------------------------------------------------
        'Place editing window over node and highlight text
        '----------------------------------------------------
        If txtCatalogNo.ReadOnly = True Then
            ' A read-only box means editing has not started, so the tree's double-click handler is
            ' run to set it up.
            TreeView3_DoubleClick(Me, New System.EventArgs())
        End If
        txtCatalogNo.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
        ' The selection length is set to the whole text length so the existing entry is
        ' highlighted and typing replaces it.
        intx = CShort(Len(txtCatalogNo.Text))
        txtCatalogNo.SelectionLength = intx
    End Sub
    Private Sub txtCatalogno_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCatalogNo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        intx = CShort(Len(txtCatalogNo.Text))
        ' Pressing Enter (code 13) moves on to the unit box. Any other key keeps focus in this
        ' box.
        Select Case KeyAscii
            Case 13
                txtUnit.Focus()
            Case Else
                txtCatalogNo.Focus()
        End Select
        ' Only a key whose character code is 0 is marked handled. Every other key reaches the text
        ' box normally.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' An empty box exits without saving, so the editing highlight stays on.
    ''' </summary>
    Private Sub txtCatalogno_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCatalogNo.Leave
        '-----------------------------------------------------
        'when text box loses focus, info is saved and displayed
        '----------------------------------------------------

        If txtCatalogNo.Text = vbNullString Then Exit Sub
        ' findmatch must leave rsest open and positioned on the selected node's record, because
        ' field 2 is written to the current record. The recordset is then closed.
        findmatch(CStr(TreeView3.SelectedNode.Tag))
        rsest.Fields(2).Value = txtCatalogNo.Text
        rsest.Update()
        close_rsest()
        txtCatalogNo.BackColor = System.Drawing.SystemColors.Window
    End Sub
    Private Sub txtDescription_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.Enter
        '--------------------------------------------------------
        'text to edit in text box over node for edit
        '--------------------------------------------------------
        If TreeView3.SelectedNode Is Nothing Then Exit Sub
        ' The selected node is stored in the shared nodeselected1, which the pricing and tax
        ' commands also read.
        nodeselected1 = TreeView3.SelectedNode
        ' Only part nodes are edited in place. TDTEXT keeps the text as it was before editing
        ' begins.
        If Strings.Left(nodeselected1.Tag, 4) = "part" Then
            TDTEXT = txtDescription.Text
            txtDescription.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
        Else
            ' Other nodes lock the box and hand off to the tree's double-click handling instead.
            txtDescription.ReadOnly = True
            TreeView3_DoubleClick(Me, New System.EventArgs())
            Exit Sub
        End If
    End Sub
    Private Sub txtDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Any error while moving focus jumps to L0, which restores the text from the database.
        On Error GoTo L0
        Select Case KeyAscii
            Case 13
                txtUnit.Focus()
            Case Else
                txtDescription.Focus()
        End Select
        ' Skips the restore block on the normal path.
        GoTo L1
L0:
        ' The description is restored from field 3 of the current record, or set blank when that
        ' field is null. The recordset is then closed.
        If IsDBNull(rsest.Fields(3).Value) = False Then
            txtDescription.Text = rsest.Fields(3).Value
        Else
            txtDescription.Text = ""
        End If
        rsest.Close()
L1:
        ' A key with character code 0 is marked handled. Any other key is passed through.
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
End Class
