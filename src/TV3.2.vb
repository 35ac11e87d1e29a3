' Declares the menus, labels and text boxes of the TV3 form, plus helpers that blank the
' item-entry fields and open the shared ADODB recordset rsest on the items table. The recordset
' can be opened three ways: filtered to the section taken from a tree node's key, unfiltered over
' every item, or filtered to one section, group and subsection pair. Each opener first opens the
' shared connection dbestconn if it is closed and closes rsest if it is open, so callers need not
' prepare either.
Imports ADODB

Partial Public Class TV3
    Inherits System.Windows.Forms.Form

    Friend WithEvents AddCategoruToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddSubSectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddSpaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteHighlightedItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Public WithEvents mnuFile As System.Windows.Forms.MenuItem
    Public WithEvents mnuLoadDS As System.Windows.Forms.MenuItem
    Public WithEvents mnuExit As System.Windows.Forms.MenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Public WithEvents mnuAddSection As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Public WithEvents mnuAddSubSection As System.Windows.Forms.MenuItem
    Public WithEvents mnuAddItem As System.Windows.Forms.MenuItem
    Public WithEvents space1 As System.Windows.Forms.MenuItem
    Public WithEvents mnuAddSpace As System.Windows.Forms.MenuItem
    Public WithEvents space2 As System.Windows.Forms.MenuItem
    Public WithEvents mnuDeleteHighlight As System.Windows.Forms.MenuItem
    Public WithEvents mnuView As System.Windows.Forms.MenuItem
    Public WithEvents mnuSmallFnt As System.Windows.Forms.MenuItem
    Public WithEvents mnuMediumFnts As System.Windows.Forms.MenuItem
    Public WithEvents mnuLargeFnt As System.Windows.Forms.MenuItem
    Public WithEvents mnuGroupRevisions As System.Windows.Forms.MenuItem
    Public WithEvents mnuMarkup As System.Windows.Forms.MenuItem
    Public WithEvents mnuMatPricing As System.Windows.Forms.MenuItem
    Public WithEvents mnutaxrevision As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents Label22 As System.Windows.Forms.Label

#Region "Open RecordSet"
    ''' <summary>
    ''' Resets every item-entry box to an empty string and also hides the TextBox2 and Label22 pair.
    ''' </summary>
    Private Sub cleartext()
        Me.SectionName.Text = ""
        Text1.Text = ""
        TextBox1.Text = ""
        Text2.Text = ""
        txtDescription.Text = ""
        txtUnit.Text = ""
        txtMatCost.Text = ""
        txtLabRate.Text = ""
        txtTax.Text = ""
        txtMarkUp.Text = ""
        txtMfr.Text = ""
        txtCatalogNo.Text = ""
        TextBox2.Text = ""
        TextBox2.Visible = False
        Label22.Visible = False
    End Sub
    ''' <summary>
    ''' Opens rsest on the items of a single section, where the section number is read from the
    ''' leading digits of the selected node's key.
    ''' </summary>
    Private Sub open_rsestSql()
        ' When nd1a is not set, or has no Tag, the values from nodex1 are used instead, so
        ' get_node_key always receives a tag.
        If nd1a Is Nothing Then
            nd1a = nodex1
        End If
        If nd1a.Tag Is Nothing Then
            nd1a.Tag = nodex1.Tag
        End If
        If dbestconn.State = ObjectStateEnum.adStateClosed Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        ' A State of 1 means the recordset is open. ADODB cannot reopen an open recordset, so it
        ' is closed first.
        If rsest.State = 1 Then
            rsest.Close()
        End If

        ' get_node_key fills node_key, and the loop below reads node_key right after this call.
        get_node_key(CStr(nd1a.Tag))
        inta = 1
        str2 = node_key
        c = 1
        strx = ""
        ' Gathers characters one at a time up to the first underscore. For example, a key of
        ' "12_3" gives strx = "12", so intx = 12. The key must start with digits, because an empty
        ' or non-numeric prefix makes CShort throw.
        Do While c <> 0
            stra = Microsoft.VisualBasic.Left(str2, inta)
            strb = Microsoft.VisualBasic.Right(stra, 1)
            If strb = "_" Then
                c = 0
            Else
                strx = strx & strb
                inta = inta + 1
            End If
        Loop
        intx = CShort(strx)

        If rsest.State <> ObjectStateEnum.adStateClosed Then rsest.Close()
        ' The number is written straight into the SQL text. A static cursor with optimistic
        ' locking lets the caller scroll the rows and edit them.
        rsest.Open("select * from items where SectionNumber = " & intx & " Order By SectionNumber,GroupNumber,SubSectionNumber, Tag,Grouptag, subtag ", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)


    End Sub
    ''' <summary>
    ''' Does the same setup as open_rsestSql, but loads the whole items table with no filter, in the
    ''' same sort order.
    ''' </summary>
    Private Sub open_rsestSqlmdb()
        If nd1a Is Nothing Then
            nd1a = nodex1
        End If
        If nd1a.Tag Is Nothing Then
            nd1a.Tag = nodex1.Tag
        End If
        If dbestconn.State = ObjectStateEnum.adStateClosed Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then
            rsest.Close()
        End If
        If rsest.State <> ObjectStateEnum.adStateClosed Then rsest.Close()
        rsest.Open("select * from items Order By SectionNumber,GroupNumber,SubSectionNumber, Tag,Grouptag, subtag ", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)


    End Sub
    ''' <summary>
    ''' Takes its filters from a subcategory node and its parent group node. disect_subcat_tag and
    ''' disect_group_tag must run before the query, because it reads subsectionNumber,
    ''' Section_Number and GroupNumber after them. The node must have a parent, or reading
    ''' node_x.Parent.Tag throws.
    ''' </summary>
    Public Sub open_group_subcategory(ByVal node_x As TreeNode)

        disect_subcat_tag(CStr(node_x.Tag))
        disect_group_tag(CStr(node_x.Parent.Tag))

        intx = subsectionNumber
        inta = Section_Number

        If dbestconn.State = ObjectStateEnum.adStateClosed Then
            dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        End If
        If rsest.State = 1 Then
            rsest.Close()
        End If

        ' The section, group and subsection numbers are all fixed by the filter, so the rows only
        ' need to be ordered by their tags.
        rsest.Open("select * from [items] where [SectionNumber] = " & inta & " and [GroupNumber] = " & GroupNumber & " and [subSectionNumber] = " & intx & " Order By   Tag,grouptag, subtag ", dbestconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

    End Sub
#End Region

End Class
