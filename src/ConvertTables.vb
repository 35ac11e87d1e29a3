Option Strict Off
Option Explicit On
''' <summary>
''' DataSources > Convert DataSource: brings another vendor's price list into a data source. The
''' user picks an Access table (*.mdb) and names its table, or an Excel file (*.xls) whose first
''' worksheet is read (ExcelDataReader) into a temporary table; it is opened into rsest (through
''' eddbconn, as DefineDataRelationships expects), DefineDataRelationships maps its columns to the
''' catalog fields (someint), and unless cancelled one items row per source row is written into the
''' data source the user picks (the default one is offered).
''' </summary>
Friend Class ConvertTables
    Inherits System.Windows.Forms.Form

    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Public WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog

    Public Sub New()
        MyBase.New()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Command1 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        Me.Text = "Convert DataSource"
        Me.ClientSize = New System.Drawing.Size(400, 150)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConvertTables"
        Me.Label1.Text = "Select a price list (Access table or Excel worksheet) to convert into a DataSource."
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Size = New System.Drawing.Size(370, 60)
        Me.Label1.Name = "Label1"
        Me.Command1.Text = "Select..."
        Me.Command1.Location = New System.Drawing.Point(110, 100)
        Me.Command1.Size = New System.Drawing.Size(80, 30)
        Me.Command1.TabIndex = 0
        Me.Command1.Name = "Command1"
        Me.Command2.Text = "Close"
        Me.Command2.Location = New System.Drawing.Point(210, 100)
        Me.Command2.Size = New System.Drawing.Size(80, 30)
        Me.Command2.TabIndex = 1
        Me.Command2.Name = "Command2"
        Me.CancelButton = Me.Command2
        Me.Controls.Add(Label1)
        Me.Controls.Add(Command1)
        Me.Controls.Add(Command2)
        Me.ResumeLayout(False)
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim tablename, targetpath, sourcepath As String
        Dim conn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim sections As New Dictionary(Of String, Integer)
        Dim n, lastsection, col As Integer
        OpenFileDialog1.Title = "Select The Price List To Convert"
        OpenFileDialog1.InitialDirectory = app_path
        OpenFileDialog1.Filter = "Access DataBase Or Excel Files|*.mdb;*.xls"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Or OpenFileDialog1.FileName = "" Then Exit Sub
        sourcepath = OpenFileDialog1.FileName
        If InStr(sourcepath, ".xls") Then tablename = "xls" Else tablename = InputBox("Enter The Name Of The Table Holding The Price List", "Convert DataSource", "items")
        If tablename = "" Then Exit Sub
        ' DefineDataRelationships reads the source from rsest and strc (".xls" means a header row).
        strc = OpenFileDialog1.FileName
        Try
            If eddbconn.State = 1 Then eddbconn.Close()
            If InStr(strc, ".xls") Then sourcepath = XlsToTable(strc)
            eddbconn.Open(dftprovstring & "Data Source=" & sourcepath)
            If rsest.State = 1 Then rsest.Close()
            rsest.Open("select * from [" & tablename & "]", eddbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Catch ex As Exception
            MsgBox("Unable To Open " & tablename & " In " & OpenFileDialog1.FileName & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "ZalveNex")
            If eddbconn.State = 1 Then eddbconn.Close()
            Exit Sub
        End Try
        cancelled = False
        someint = Nothing
        DefineDataRelationships.ShowDialog()
        ' Cancel (or closing the box) leaves no column choices.
        If cancelled Or someint Is Nothing Then
            If rsest.State = 1 Then rsest.Close()
            If eddbconn.State = 1 Then eddbconn.Close()
            Exit Sub
        End If
        OpenFileDialog2.Title = "Select The DataSource To Receive The Items"
        OpenFileDialog2.InitialDirectory = app_path
        OpenFileDialog2.Filter = "DataSource Files|*.est"
        OpenFileDialog2.FileName = datasrc
        If OpenFileDialog2.ShowDialog() <> System.Windows.Forms.DialogResult.OK Or OpenFileDialog2.FileName = "" Then
            rsest.Close()
            eddbconn.Close()
            Exit Sub
        End If
        targetpath = OpenFileDialog2.FileName
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' The items rows already there give the next tag and the section numbers by name.
        conn.Open(dftprovstring & "Data Source=" & targetpath)
        rs.Open("select * from items", conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        lasttag = 0
        Do Until rs.EOF
            If Not IsDBNull(rs.Fields(0).Value) AndAlso rs.Fields(0).Value > CDbl(lasttag) Then lasttag = CStr(rs.Fields(0).Value)
            If Not IsDBNull(rs.Fields(8).Value) Then
                If rs.Fields(8).Value > lastsection Then lastsection = rs.Fields(8).Value
                If Not IsDBNull(rs.Fields(9).Value) Then sections(CStr(rs.Fields(9).Value)) = rs.Fields(8).Value
            End If
            rs.MoveNext()
        Loop
        ' someint(i) is the source column for target i (Manufacturer, Catalog Number, Description,
        ' Unit, Material Cost, Labor Rate, Item Id, Section Name, Section Number); a value past the
        ' last column is "None" (or "Auto" for the section number: numbered by section name).
        If rsest.RecordCount > 0 Then rsest.MoveFirst()
        ' A worksheet's first row holds the column names (DefineDataRelationships shows them).
        If InStr(strc, ".xls") And Not rsest.EOF Then rsest.MoveNext()
        Do Until rsest.EOF
            rs.AddNew()
            lasttag = CStr(CDbl(lasttag) + 1)
            rs.Fields(0).Value = CDbl(lasttag)
            For col = 0 To 6
                If someint(col) >= 0 And someint(col) < rsest.Fields.Count Then rs.Fields(Choose(col + 1, 1, 2, 3, 4, 5, 6, 10)).Value = rsest.Fields(someint(col)).Value
            Next
            stra = "Section/Category1"
            If someint(7) >= 0 And someint(7) < rsest.Fields.Count Then
                If Not IsDBNull(rsest.Fields(someint(7)).Value) Then stra = CStr(rsest.Fields(someint(7)).Value)
            End If
            rs.Fields(9).Value = stra
            If someint(8) >= 0 And someint(8) < rsest.Fields.Count Then
                rs.Fields(8).Value = rsest.Fields(someint(8)).Value
            Else
                If Not sections.ContainsKey(stra) Then
                    lastsection = lastsection + 1
                    sections(stra) = lastsection
                End If
                rs.Fields(8).Value = sections(stra)
            End If
            rs.Update()
            n = n + 1
            rsest.MoveNext()
        Loop
        rs.Close()
        conn.Close()
        rsest.Close()
        eddbconn.Close()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Label1.Text = CStr(n) & " Items Converted Into " & targetpath
    End Sub

    ''' <summary>
    ''' Copies the first worksheet of an .xls file into the table xls of a temporary file, with the
    ''' columns F1..Fn that Jet's Excel driver gives (no header row: every row as read). Returns the file.
    ''' </summary>
    Private Function XlsToTable(ByVal file As String) As String
        Dim tmp As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ConvertTables.xls.tmp")
        Dim conn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim cols As String = "F1"
        System.IO.File.Create(tmp).Close()
        conn.Open(dftprovstring & "Data Source=" & tmp)
        Using stream As System.IO.Stream = System.IO.File.OpenRead(file), reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateBinaryReader(stream)
            For i As Integer = 2 To reader.FieldCount
                cols = cols & ", F" & i
            Next
            rs.Open("create table xls (" & cols & ")", conn)
            rs.Open("select * from xls", conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Do While reader.Read()
                rs.AddNew()
                For i As Integer = 0 To reader.FieldCount - 1
                    If reader.GetValue(i) IsNot Nothing Then rs.Fields(i).Value = reader.GetValue(i)
                Next
                rs.Update()
            Loop
        End Using
        conn.Close()
        Return tmp
    End Function

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Me.Close()
    End Sub
End Class
