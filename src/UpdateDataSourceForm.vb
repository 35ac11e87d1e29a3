Option Strict Off
Option Explicit On
''' <summary>
''' DataSources > Update DataSource: pick a data source (.est) and bring its items table to the
''' current 19-column layout with datasource_update (an older 16-column file gets the three group
''' columns). The default data source (datapath) is unchanged afterwards.
''' </summary>
Friend Class UpdateDataSourceForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses of Command1_Click and Command2_Click attach to
    ''' these controls once the constructor assigns them.
    ''' </summary>
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' Builds the dialog in code. Layout is suspended while the control properties are set, and the
    ''' controls are added to Controls before layout resumes.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Command1 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        Me.Text = "Update DataSource"
        Me.ClientSize = New System.Drawing.Size(360, 130)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UpdateDataSourceForm"
        Me.Label1.Text = "Select a DataSource to update it to the current format."
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Size = New System.Drawing.Size(330, 40)
        Me.Label1.Name = "Label1"
        Me.Command1.Text = "Select..."
        Me.Command1.Location = New System.Drawing.Point(90, 80)
        Me.Command1.Size = New System.Drawing.Size(80, 30)
        Me.Command1.TabIndex = 0
        Me.Command1.Name = "Command1"
        Me.Command2.Text = "Close"
        Me.Command2.Location = New System.Drawing.Point(190, 80)
        Me.Command2.Size = New System.Drawing.Size(80, 30)
        Me.Command2.TabIndex = 1
        Me.Command2.Name = "Command2"
        ' Pressing Esc clicks Command2, which closes the form just as the Close button does.
        Me.CancelButton = Me.Command2
        Me.Controls.Add(Label1)
        Me.Controls.Add(Command1)
        Me.Controls.Add(Command2)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Runs the shared datasource_update on the chosen file, then checks the result separately by
    ''' reopening that file and counting the columns of its items table.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim olddatapath As String
        Dim conn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        OpenFileDialog1.Title = "Select DataSource To Update"
        OpenFileDialog1.InitialDirectory = app_path
        OpenFileDialog1.Filter = "DataSource Files|*.est"
        OpenFileDialog1.FileName = ""
        ' Or evaluates both tests. FileName was cleared above, so a cancelled dialog leaves it
        ' empty, and either test alone is enough to stop here.
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Or OpenFileDialog1.FileName = "" Then Exit Sub
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' datasource_update works on datapath, so it points at the chosen file only meanwhile.
        olddatapath = datapath
        datapath = OpenFileDialog1.FileName
        datasource_update()
        datapath = olddatapath
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Try
            ' The check opens its own connection to the chosen file with a read-only static
            ' cursor, so it reads what datasource_update left on disk.
            conn.Open(dftprovstring & "Data Source=" & OpenFileDialog1.FileName)
            rs.Open("select * from items", conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            ' Nineteen fields is the current layout. For example, an older 16-column file extended
            ' by the three group columns counts 16 + 3 = 19 here, while any other count is
            ' reported as not updated.
            If rs.Fields.Count = 19 Then
                Label1.Text = OpenFileDialog1.FileName & " is up to date."
            Else
                Label1.Text = OpenFileDialog1.FileName & " could not be updated."
            End If
        Catch ex As Exception
            ' A missing file, or an items table that cannot be opened, ends up here, and the
            ' exception text is shown in the label.
            Label1.Text = OpenFileDialog1.FileName & " could not be read: " & ex.Message
        End Try
        ' State 1 means open. Closing only what was opened keeps a failed Open from raising a
        ' second error at this point.
        If rs.State = 1 Then rs.Close()
        If conn.State = 1 Then conn.Close()
    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Me.Close()
    End Sub
End Class
