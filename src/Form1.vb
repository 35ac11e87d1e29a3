Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Material List for the current job: the estimate (jobidnumber) and its lines' materials.
''' </summary>
Friend Class Form1
    Inherits System.Windows.Forms.Form

    Public WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Public ReportData As New DataSet

    Public Sub New()
        MyBase.New()
        Me.Text = "Material List"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Form1"
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(ReportViewer1)
    End Sub

    ' Shown by ShowDialog again and again, so the rows are read each time it shows.
    Private Sub Form1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        FillReportTable(ReportData, "Estimate", "select CustomerName, [JobID#], [Date], [JobName-Location], JobDescription from EstimateInfo where [JobID#] = ?", jobidnumber)
        FillReportTable(ReportData, "Materials", "select Qty, Mfr, Catalogno, Description, Unit from EstimateDetail where [job id] = ? order by Tag", jobidnumber)
        ShowReportTables(ReportViewer1, ReportData)
    End Sub
End Class

''' <summary>
''' What the report windows share: their tables are read from the estimate DB (dftprovstring and
''' dftopenstring) through ADODB with the SQL's values as parameters, and the viewer shows each table.
''' </summary>
Friend Module ReportTables

    ''' <summary>Replaces the rows of ds's table tableName (made if missing) with those of sql; values fill its ? marks in order.</summary>
    Friend Function FillReportTable(ByVal ds As DataSet, ByVal tableName As String, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Dim conn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        If ds.Tables.Contains(tableName) Then ds.Tables(tableName).Clear()
        open_key(rs, conn, sql, values)
        FillReportTable = New System.Data.OleDb.OleDbDataAdapter().Fill(ds, rs, tableName)
        rs.Close()
        conn.Close()
    End Function

    ''' <summary>Shows each table of ds in the viewer, under the table's name.</summary>
    Friend Sub ShowReportTables(ByVal viewer As Microsoft.Reporting.WinForms.ReportViewer, ByVal ds As DataSet)
        Dim t As DataTable
        viewer.LocalReport.DataSources.Clear()
        For Each t In ds.Tables
            viewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource(t.TableName, t))
        Next
        viewer.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.FullPage
        viewer.RefreshReport()
    End Sub
End Module
