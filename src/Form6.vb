Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Section Report (AU and USA) for the current job: its sections' lines (the EstimateDataSet15 shape) and each section's totals.
''' </summary>
Friend Class Form6
    Inherits System.Windows.Forms.Form

    Public WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Public ReportData As New EstimateDataSet15

    Public Sub New()
        MyBase.New()
        Me.Text = "Section Report"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Form6"
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(ReportViewer1)
        ' The set keeps Access's text lengths; the estimate DB may hold longer text.
        Me.ReportData.EnforceConstraints = False
    End Sub

    ' Form6UK and Form6ZA differ only in layout, so they are this window under other names.
    Private Sub Form6_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        FillReportTable(ReportData, "SectionDetail", "select d.SectionNumber, e.[JobID#], e.CustomerName, d.Tag, d.Mfr, d.Catalogno, d.Qty, d.Unit, d.Matcost, d.Labrate, d.Tax, d.Totmat, d.Totlab, d.Tottax, d.SectionName, d.[job id], s.Name, s.jobid, d.ItemId, d.Description, s.Description as Expr1, e.[JobName-Location], s.[id#] from EstimateInfo e inner join SectionInfo s on s.jobid = e.[JobID#] inner join SectionDetail d on d.[job id] = s.[id#] where e.[JobID#] = ? order by s.[id#], d.Tag", jobidnumber)
        FillReportTable(ReportData, "Totals", "select s.Name, sum(d.Totmat) as Material, sum(d.Totlab) as Labor, sum(d.Tottax) as Tax from SectionInfo s inner join SectionDetail d on d.[job id] = s.[id#] where s.jobid = ? group by s.[id#], s.Name order by s.[id#]", jobidnumber)
        ShowReportTables(ReportViewer1, ReportData)
    End Sub
End Class
