Option Strict Off
Option Explicit On
''' <summary>
''' DataSources > Create New DataSource: asks a name and creates an empty data source file
''' (the name plus ".est", in app_path) with the 19-column items table. OK leaves cancelled False, so the
''' caller then shows TV3; Cancel or closing the box sets cancelled True.
''' </summary>
Friend Class DataSourceName
    Inherits System.Windows.Forms.Form

    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Command1 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Text = "New DataSource"
        Me.ClientSize = New System.Drawing.Size(320, 130)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DataSourceName"
        Me.Label1.Text = "Enter a name for the new DataSource"
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Size = New System.Drawing.Size(290, 20)
        Me.Label1.Name = "Label1"
        Me.txtName.Location = New System.Drawing.Point(15, 40)
        Me.txtName.Size = New System.Drawing.Size(290, 20)
        Me.txtName.MaxLength = 30
        Me.txtName.TabIndex = 0
        Me.txtName.Name = "txtName"
        Me.Command1.Text = "OK"
        Me.Command1.Location = New System.Drawing.Point(70, 85)
        Me.Command1.Size = New System.Drawing.Size(80, 30)
        Me.Command1.TabIndex = 1
        Me.Command1.Name = "Command1"
        Me.Command2.Text = "Cancel"
        Me.Command2.Location = New System.Drawing.Point(170, 85)
        Me.Command2.Size = New System.Drawing.Size(80, 30)
        Me.Command2.TabIndex = 2
        Me.Command2.Name = "Command2"
        Me.AcceptButton = Me.Command1
        Me.CancelButton = Me.Command2
        Me.Controls.Add(Label1)
        Me.Controls.Add(txtName)
        Me.Controls.Add(Command1)
        Me.Controls.Add(Command2)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Sub DataSourceName_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Only OK clears the flag, so closing the box any other way counts as cancelled.
        If Me.Visible Then
            cancelled = True
            txtName.Text = ""
            txtName.Focus()
        End If
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim dsname As String
        Dim path As String
        dsname = Trim(txtName.Text)
        If dsname = "" Or dsname.IndexOfAny(System.IO.Path.GetInvalidFileNameChars()) >= 0 Or dsname.IndexOf("\") >= 0 Then
            MsgBox("Please enter a valid DataSource name.", MsgBoxStyle.OkOnly, "ZalveNex")
            Exit Sub
        End If
        If LCase(Microsoft.VisualBasic.Right(dsname, 4)) <> ".est" Then dsname = dsname & ".est"
        path = app_path & dsname
        If System.IO.File.Exists(path) Then
            MsgBox("A DataSource named " & dsname & " already exists.", MsgBoxStyle.OkOnly, "ZalveNex")
            Exit Sub
        End If
        Try
            ' Same items layout as the shipped empty data source (Data/items.sql).
            Mono.Data.Sqlite.SqliteConnection.CreateFile(path)
            Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & path)
                conn.Open()
                Using cmd As Mono.Data.Sqlite.SqliteCommand = conn.CreateCommand()
                    cmd.CommandText = "CREATE TABLE items (Tag NUMERIC, Mfr TEXT, Catalogno TEXT, Description TEXT, Unit TEXT, Matcost NUMERIC, Labrate NUMERIC, Tax NUMERIC, SectionNumber INTEGER, SectionName TEXT, ItemId NUMERIC, ItemCode TEXT, Markup NUMERIC, SubSectionNumber INTEGER, SubSectionName TEXT, subtag NUMERIC, GroupNumber INTEGER, GroupName TEXT, GroupTag INTEGER)"
                    cmd.ExecuteNonQuery()
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            MsgBox("Unable to create the DataSource " & path & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "ZalveNex")
            Exit Sub
        End Try
        cancelled = False
        Me.Close()
    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        cancelled = True
        Me.Close()
    End Sub
End Class
