Imports System.Data.OleDb
Imports ADODB

Partial Class EstmateTakeOffForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim wa As String
        If CheckBox1.Checked = True Then

            findrecord(TextBox1.Text)

            ' Null fields are skipped, so only present parts appear; fields 1 to 3 each end a
            ' line, while 4 and 5 share the last line, two spaces apart.
            If IsDBNull(cirs.Fields(1).Value) = True Then

            Else
                wa = cirs.Fields(1).Value & vbCrLf
            End If
            If IsDBNull(cirs.Fields(2).Value) = True Then

            Else
                wa = wa + cirs.Fields(2).Value & vbCrLf
            End If
            If IsDBNull(cirs.Fields(3).Value) = True Then

            Else
                wa = wa + cirs.Fields(3).Value & vbCrLf
            End If
            If IsDBNull(cirs.Fields(4).Value) = True Then

            Else
                wa = wa + cirs.Fields(4).Value & "  "
            End If
            If IsDBNull(cirs.Fields(5).Value) = True Then

            Else
                wa = wa + cirs.Fields(5).Value
            End If

        Else
            ' Unticking writes a single space rather than an empty string.
            wa = " "
        End If

        JobName.Text = wa
        ' Setting Text does not raise LostFocus, so the handler is called directly to apply its
        ' work to the new text.
        JobName_LostFocus(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Without a name this opens edrs, updatable, on the job's detail lines in Tag order, as
    ''' EditInsert_Click needs for renumbering.
    ''' </summary>
    Public Sub findrecord()
        open_EstimateDetail()
    End Sub

    Public Sub findrecord(ByVal _name As String)


        Dim strsel As String

        'Create a connection to the database using the connection string.

        If cidbconn.State = ADODB.ObjectStateEnum.adStateClosed Then
            cidbconn.Open(dftprovstring & dftopenstring)
        End If

        'Close the Recordset.  This ends any previous activities
        'done with the table and allows the Recordset to be reused.

        If cirs.State = ADODB.ObjectStateEnum.adStateOpen Then
            cirs.Close()
        End If


        ' Single quotes are doubled so a name with an apostrophe stays one SQL string literal,
        ' e.g. Jo's Bakery becomes 'Jo''s Bakery'.
        strsel = "select * from [CustomerInfo]" & " where CustomerName = '" + Replace(CNS, "'", "''") + "'"
        'Open the Recordset with the SQL statement. The
        'Recordset is written to use the Connection to the
        'database.
        cirs.Open(strsel, cidbconn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

        'Check for no records
        If cirs.BOF = True Then
            MsgBox("no matching records.", MsgBoxStyle.OkOnly, "ZalveNex")
            Exit Sub
        End If

    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        ppc_pc = True
        If EstimateViewEditForm2.Visible = True Then
            Y = ShowWindow(EstimateViewEditForm2.Handle.ToInt32, 10)
        Else
            EstimateViewEditForm2.Show()
        End If

        ' The main window goes back first so the view window ends up above it.
        ZalveNex.SendToBack()

        EstimateViewEditForm2.BringToFront()
        Me.Cursor = Cursors.Default
    End Sub

End Class
