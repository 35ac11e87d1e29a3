Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Assembly Materials List for the current job: the materials of the assemblies inserted in it (EstAsmInfo, EstAssemblyDetail).
''' </summary>
Friend Class Form5
    Inherits System.Windows.Forms.Form

    Public WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    ''' <summary>
    ''' ShowReportTables binds every table of this set to the viewer under the table's name.
    ''' FillReportTable makes each table on the first show and clears and refills it on later shows.
    ''' </summary>
    Public ReportData As New DataSet

    Public Sub New()
        MyBase.New()
        Me.Text = "Assembly Materials List"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Form5"
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(ReportViewer1)
    End Sub

    Private Sub Form5_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Hiding the window also raises VisibleChanged, so this exits then and the tables are read
        ' only when the window appears.
        If Not Me.Visible Then Exit Sub
        FillReportTable(ReportData, "Estimate", "select CustomerName, [JobID#], [Date], [JobName-Location], JobDescription from EstimateInfo where [JobID#] = ?", jobidnumber)
        ' A line belongs to an assembly when its [job id] equals the assembly's [ID#]. The inner
        ' join leaves out assemblies that have no lines, and the order keeps each assembly's lines
        ' together, sorted by Tag.
        FillReportTable(ReportData, "Materials", "select a.Name as Assembly, d.Qty, d.Mfr, d.Catalogno, d.Description, d.Unit from EstAsmInfo a inner join EstAssemblyDetail d on d.[job id] = a.[ID#] where a.jobid = ? order by a.[ID#], d.Tag", jobidnumber)
        ShowReportTables(ReportViewer1, ReportData)
    End Sub
End Class
