Option Strict Off
Option Explicit On
''' <summary>
''' Estimating > Edit Estimate Customer-DataBase: lists the customers of CustomerInfo in the
''' estimate DB; a picked customer can be changed or deleted, New starts a new one, Save writes.
''' A customer's name is its key (estimates refer to it), so it is entered only for a new one.
''' </summary>
Friend Class EstCustomerEdit
    Inherits System.Windows.Forms.Form

    Public WithEvents lstCustomers As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Both arrays hold eight elements, 0 to 7, one per CustomerInfo field, indexed like
    ''' fieldcaption and fieldlength; New creates the controls.
    ''' </summary>
    Public lblField(7) As System.Windows.Forms.Label
    Public txtField(7) As System.Windows.Forms.TextBox
    Public WithEvents cmdNew As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button

    ' Box i shows CustomerInfo field i: 0 name, 1-2 address, 3 city, 4 state, 5 zip, 6-7 phone.
    Private ReadOnly fieldcaption() As String = {"Customer Name", "Address", "2nd Address", "City", "State", "Zip", "Phone", "Phone 2"}
    ''' <summary>
    ''' Each value becomes the MaxLength of the matching box, so the State box takes at most 10
    ''' characters and the City box 20.
    ''' </summary>
    Private ReadOnly fieldlength() As Integer = {30, 30, 30, 20, 10, 10, 13, 30}
    ' Name of the customer being edited; "" while a new one is entered.
    Private current_name As String = ""

    ''' <summary>
    ''' Each field row sits 28 pixels below the one before it, so box 7 is at y = 10 + 7 * 28 = 206;
    ''' the buttons at y = 255 come below the last box.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Dim i As Integer
        Me.lstCustomers = New System.Windows.Forms.ListBox
        Me.cmdNew = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Text = "Edit Estimate Customers"
        Me.ClientSize = New System.Drawing.Size(600, 300)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EstCustomerEdit"
        Me.lstCustomers.Location = New System.Drawing.Point(10, 10)
        Me.lstCustomers.Size = New System.Drawing.Size(200, 240)
        Me.lstCustomers.Sorted = False
        Me.lstCustomers.TabIndex = 0
        Me.lstCustomers.Name = "lstCustomers"
        Me.Controls.Add(lstCustomers)
        For i = 0 To 7
            Me.lblField(i) = New System.Windows.Forms.Label
            Me.lblField(i).Text = fieldcaption(i)
            ' Each label sits 3 pixels lower than its box at 10 + i * 28, so the caption lines up
            ' with the box's text.
            Me.lblField(i).Location = New System.Drawing.Point(225, 13 + i * 28)
            Me.lblField(i).Size = New System.Drawing.Size(100, 20)
            Me.lblField(i).Name = "lblField" & i
            Me.txtField(i) = New System.Windows.Forms.TextBox
            Me.txtField(i).Location = New System.Drawing.Point(330, 10 + i * 28)
            Me.txtField(i).Size = New System.Drawing.Size(255, 20)
            Me.txtField(i).MaxLength = fieldlength(i)
            ' The list has TabIndex 0, the boxes 1 to 8 and the buttons 9 to 12, so Tab moves down
            ' the list of fields and then across the buttons.
            Me.txtField(i).TabIndex = 1 + i
            Me.txtField(i).Name = "txtField" & i
            Me.Controls.Add(lblField(i))
            Me.Controls.Add(txtField(i))
        Next
        Me.cmdNew.Text = "New"
        Me.cmdNew.Location = New System.Drawing.Point(225, 255)
        Me.cmdNew.Size = New System.Drawing.Size(80, 30)
        Me.cmdNew.TabIndex = 9
        Me.cmdNew.Name = "cmdNew"
        Me.cmdSave.Text = "Save"
        Me.cmdSave.Location = New System.Drawing.Point(315, 255)
        Me.cmdSave.Size = New System.Drawing.Size(80, 30)
        Me.cmdSave.TabIndex = 10
        Me.cmdSave.Name = "cmdSave"
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.Location = New System.Drawing.Point(405, 255)
        Me.cmdDelete.Size = New System.Drawing.Size(80, 30)
        Me.cmdDelete.TabIndex = 11
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdClose.Text = "Close"
        Me.cmdClose.Location = New System.Drawing.Point(505, 255)
        Me.cmdClose.Size = New System.Drawing.Size(80, 30)
        Me.cmdClose.TabIndex = 12
        Me.cmdClose.Name = "cmdClose"
        ' With CancelButton set, pressing Escape clicks Close.
        Me.CancelButton = Me.cmdClose
        Me.Controls.Add(cmdNew)
        Me.Controls.Add(cmdSave)
        Me.Controls.Add(cmdDelete)
        Me.Controls.Add(cmdClose)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' This runs on every show, not only the first one, so the list is read again each time and the
    ''' form opens on a blank new customer; hiding the form exits at once.
    ''' </summary>
    Private Sub EstCustomerEdit_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        load_customers()
        new_customer()
    End Sub

    ''' <summary>
    ''' Opens rs on all customers ordered by name (static, optimistic).
    ''' </summary>
    Private Sub open_customers(ByVal conn As ADODB.Connection, ByVal rs As ADODB.Recordset)
        ' The caller creates conn and rs and must close them. The static cursor lets find_customer
        ' call MoveFirst and scan again, and optimistic locking allows AddNew, Update and Delete.
        conn.Open(dftprovstring & dftopenstring)
        rs.Open("select * from [CustomerInfo] order by [CustomerName]", conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
    End Sub

    ''' <summary>
    ''' Moves rs to the row of the named customer (names compare without case, as in Jet);
    ''' returns False when there is none.
    ''' </summary>
    Private Function find_customer(ByVal rs As ADODB.Recordset, ByVal cname As String) As Boolean
        ' When BOF and EOF are both true the recordset is empty and MoveFirst would fail, so it
        ' returns False first.
        If rs.BOF And rs.EOF Then Return False
        rs.MoveFirst()
        Do Until rs.EOF
            If Not IsDBNull(rs.Fields(0).Value) Then
                ' A match leaves rs on that row, so the caller can read or change it. For example,
                ' "smith" finds "Smith". Null names are skipped and never match.
                If StrComp(CStr(rs.Fields(0).Value), cname, CompareMethod.Text) = 0 Then Return True
            End If
            rs.MoveNext()
        Loop
        Return False
    End Function

    Private Sub load_customers()
        Dim conn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        ' The list is cleared before the read, so it stays empty when the read fails.
        lstCustomers.Items.Clear()
        Try
            open_customers(conn, rs)
            Do Until rs.EOF
                ' Items keep the query's name order, because Sorted is False.
                If Not IsDBNull(rs.Fields(0).Value) Then lstCustomers.Items.Add(CStr(rs.Fields(0).Value))
                rs.MoveNext()
            Loop
        Catch ex As Exception
            MsgBox("Unable to read the customers." & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "ZalveNex")
        End Try
        ' State 1 means open. Both objects are closed after success or failure, and the check
        ' covers a failure before they were opened.
        If rs.State = 1 Then rs.Close()
        If conn.State = 1 Then conn.Close()
    End Sub

    Private Sub new_customer()
        Dim i As Integer
        ' An empty current_name puts the form in new mode; cmdSave and cmdDelete test it.
        current_name = ""
        ' Any SelectedIndexChanged raised here sees index -1 and exits without loading a row.
        lstCustomers.ClearSelected()
        For i = 0 To 7
            txtField(i).Text = ""
        Next
        ' The name can be typed only for a new customer, because it is the key.
        txtField(0).ReadOnly = False
        cmdDelete.Enabled = False
        txtField(0).Focus()
    End Sub

    Private Sub lstCustomers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCustomers.SelectedIndexChanged
        Dim conn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim i As Integer
        If lstCustomers.SelectedIndex < 0 Then Exit Sub
        Try
            open_customers(conn, rs)
            ' The row is looked up again by the selected text, so the boxes show the values now in
            ' the database.
            If find_customer(rs, lstCustomers.Text) Then
                ' current_name takes the stored spelling, so a later Save or Delete finds the same
                ' row.
                current_name = CStr(rs.Fields(0).Value)
                For i = 0 To 7
                    txtField(i).Text = ""
                    ' If the table has fewer than eight fields, the extra boxes stay blank.
                    If i < rs.Fields.Count Then
                        If Not IsDBNull(rs.Fields(i).Value) Then txtField(i).Text = CStr(rs.Fields(i).Value)
                    End If
                Next
                txtField(0).ReadOnly = True
                cmdDelete.Enabled = True
            End If
        Catch ex As Exception
            MsgBox("Unable to read the customer." & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "ZalveNex")
        End Try
        If rs.State = 1 Then rs.Close()
        If conn.State = 1 Then conn.Close()
    End Sub

    Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
        new_customer()
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim conn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim i As Integer
        Dim cname As String
        ' Surrounding spaces are trimmed, so "  Smith " is saved as "Smith". A blank name is
        ' refused before any connection is opened.
        cname = Trim(txtField(0).Text)
        If cname = "" Then
            MsgBox("Please enter the Customer Name.", MsgBoxStyle.OkOnly, "ZalveNex")
            Exit Sub
        End If
        Try
            open_customers(conn, rs)
            ' In new mode the duplicate check ignores case, so "SMITH" is refused when "Smith"
            ' exists.
            If current_name = "" Then
                If find_customer(rs, cname) Then
                    MsgBox("A customer named " & cname & " already exists.", MsgBoxStyle.OkOnly, "ZalveNex")
                    ' This path exits before the shared close steps below, so it closes rs and
                    ' conn itself.
                    rs.Close()
                    conn.Close()
                    Exit Sub
                End If
                rs.AddNew()
                rs.Fields(0).Value = cname
            ElseIf Not find_customer(rs, current_name) Then
                MsgBox("The customer " & current_name & " was not found.", MsgBoxStyle.OkOnly, "ZalveNex")
                rs.Close()
                conn.Close()
                Exit Sub
            End If
            ' Only fields 1 to 7 are written, so an existing customer's name never changes.
            For i = 1 To 7
                If i < rs.Fields.Count Then
                    ' A blank box is stored as Null rather than as an empty string; for example,
                    ' clearing Phone 2 stores Null.
                    If Trim(txtField(i).Text) = "" Then
                        rs.Fields(i).Value = DBNull.Value
                    Else
                        rs.Fields(i).Value = Trim(txtField(i).Text)
                    End If
                End If
            Next
            rs.Update()
            ' The name is read back from the saved row, so reselecting it below finds the stored
            ' text.
            cname = CStr(rs.Fields(0).Value)
        Catch ex As Exception
            MsgBox("Unable to save the customer." & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "ZalveNex")
        End Try
        If rs.State = 1 Then rs.Close()
        If conn.State = 1 Then conn.Close()
        ' Setting SelectedItem after the reload raises SelectedIndexChanged, which reads the row
        ' into the boxes and locks the name.
        load_customers()
        lstCustomers.SelectedItem = cname
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim conn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        ' New mode has no row to delete; the Delete button is also disabled in that mode.
        If current_name = "" Then Exit Sub
        ' Any answer other than Yes cancels the delete.
        If MsgBox("Delete the customer " & current_name & "?", MsgBoxStyle.YesNo, "ZalveNex") <> MsgBoxResult.Yes Then Exit Sub
        Try
            open_customers(conn, rs)
            ' If the customer is no longer there, nothing is deleted, but the list is still
            ' reloaded below.
            If find_customer(rs, current_name) Then rs.Delete(ADODB.AffectEnum.adAffectCurrent)
        Catch ex As Exception
            MsgBox("Unable to delete the customer." & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "ZalveNex")
        End Try
        If rs.State = 1 Then rs.Close()
        If conn.State = 1 Then conn.Close()
        load_customers()
        ' After a delete the form goes back to a blank new customer, with Delete disabled.
        new_customer()
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Escape reaches this handler too, through CancelButton.
        Me.Close()
    End Sub
End Class
