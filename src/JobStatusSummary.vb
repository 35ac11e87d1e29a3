Option Strict Off
Option Explicit On
''' <summary>
''' Estimating > Job Status Summary: a read-only list of the estimates in EstimateInfo of the
''' estimate DB (job id, customer, date, job name, total).
''' </summary>
Friend Class JobStatusSummary
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Details view with five columns added in the constructor. The subitems load_jobs adds for
    ''' each row must follow that column order.
    ''' </summary>
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    ''' <summary>
    ''' Shows how many estimates were listed. It is blanked before each load and left blank if the
    ''' read fails.
    ''' </summary>
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Command1 As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Label1 = New System.Windows.Forms.Label
        Me.Command1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Text = "Job Status Summary"
        Me.ClientSize = New System.Drawing.Size(700, 420)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "JobStatusSummary"
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.MultiSelect = False
        Me.ListView1.Location = New System.Drawing.Point(10, 10)
        Me.ListView1.Size = New System.Drawing.Size(680, 350)
        ' Anchored on all sides, so the list grows with the form while the label and button stay
        ' at the bottom.
        Me.ListView1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.ListView1.Columns.Add("Job Id", 60)
        Me.ListView1.Columns.Add("Customer", 150)
        Me.ListView1.Columns.Add("Date", 90)
        Me.ListView1.Columns.Add("Job Name - Location", 250)
        Me.ListView1.Columns.Add("Total", 100, System.Windows.Forms.HorizontalAlignment.Right)
        Me.ListView1.TabIndex = 1
        Me.ListView1.Name = "ListView1"
        Me.Label1.Location = New System.Drawing.Point(10, 375)
        Me.Label1.Size = New System.Drawing.Size(400, 20)
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.Label1.Name = "Label1"
        Me.Command1.Text = "Close"
        Me.Command1.Location = New System.Drawing.Point(610, 370)
        Me.Command1.Size = New System.Drawing.Size(80, 30)
        Me.Command1.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.Command1.TabIndex = 0
        Me.Command1.Name = "Command1"
        ' Esc closes the form through Command1.
        Me.CancelButton = Me.Command1
        Me.Controls.Add(ListView1)
        Me.Controls.Add(Label1)
        Me.Controls.Add(Command1)
        Me.ResumeLayout(False)
    End Sub

    Private Sub JobStatusSummary_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The list is rebuilt each time the form becomes visible, so estimates added since the
        ' last showing appear. Hiding the form does nothing.
        If Me.Visible Then load_jobs()
    End Sub

    ''' <summary>
    ''' Fills the list from EstimateInfo: fields 1 JobID#, 0 CustomerName, 2 Date,
    ''' 3 JobName-Location, 7 EstTotal.
    ''' </summary>
    Private Sub load_jobs()
        ' These are local objects, not the shared ones in Module1, and they are opened and closed
        ' within this method.
        Dim conn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim item As System.Windows.Forms.ListViewItem
        ' Clearing first keeps a reload from adding the rows a second time.
        ListView1.Items.Clear()
        Label1.Text = ""
        Try
            conn.Open(dftprovstring & dftopenstring)
            ' Fields are read by position, so the column order of EstimateInfo matters: field 1 is
            ' the job id, 0 the customer, 2 the date, 3 the job name and 7 the total.
            rs.Open("select * from [EstimateInfo] order by [JobId#]", conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            Do Until rs.EOF
                item = ListView1.Items.Add(field_text(rs.Fields(1).Value))
                item.SubItems.Add(field_text(rs.Fields(0).Value))
                ' A value that parses as a date is shown as a short date. Anything else is shown
                ' as raw text, and a null shows as "".
                If IsDate(rs.Fields(2).Value) Then
                    item.SubItems.Add(FormatDateTime(CDate(rs.Fields(2).Value), DateFormat.ShortDate))
                Else
                    item.SubItems.Add(field_text(rs.Fields(2).Value))
                End If
                item.SubItems.Add(field_text(rs.Fields(3).Value))
                ' A numeric total is shown as currency with two decimals under the regional
                ' settings. A null or non-numeric total leaves the cell blank.
                If IsNumeric(rs.Fields(7).Value) Then
                    item.SubItems.Add(FormatCurrency(rs.Fields(7).Value, 2))
                Else
                    item.SubItems.Add("")
                End If
                rs.MoveNext()
            Loop
            ' Rows read before an error stay in the list, but the count is only written when the
            ' whole read succeeds.
            Label1.Text = CStr(ListView1.Items.Count) & " Estimates"
        Catch ex As Exception
            MsgBox("Unable to read the estimates." & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "ZalveNex")
        End Try
        ' State 1 means open. The cleanup sits after Try so it runs whether the read failed or
        ' not, and the checks skip an object that never opened.
        If rs.State = 1 Then rs.Close()
        If conn.State = 1 Then conn.Close()
    End Sub

    Private Function field_text(ByVal value As Object) As String
        ' A DBNull or Nothing value gives "". Any other value is converted with CStr.
        If IsDBNull(value) Or IsNothing(value) Then Return ""
        Return CStr(value)
    End Function

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
End Class
