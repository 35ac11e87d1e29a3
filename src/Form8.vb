Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Sections Materials List for the current job: the materials of its sections (SectionInfo, SectionDetail).
''' </summary>
Friend Class Form8
    Inherits System.Windows.Forms.Form

    Public WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    ''' <summary>
    ''' The form keeps one DataSet for its whole life. Each time the form is shown, this DataSet is
    ''' passed again to FillReportTable under the table names Estimate and Materials, and then to
    ''' ShowReportTables.
    ''' </summary>
    Public ReportData As New DataSet

    Public Sub New()
        MyBase.New()
        Me.Text = "Sections Materials List"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Form8"
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(ReportViewer1)
    End Sub

    Private Sub Form8_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires when the form is hidden, so both queries run only when the
        ' form becomes visible.
        If Not Me.Visible Then Exit Sub
        FillReportTable(ReportData, "Estimate", "select CustomerName, [JobID#], [Date], [JobName-Location], JobDescription from EstimateInfo where [JobID#] = ?", jobidnumber)
        ' The inner join matches each SectionDetail [job id] to a SectionInfo [id#] of the current
        ' job. A section with no detail rows therefore adds nothing, and the rows come grouped by
        ' section in Tag order.
        FillReportTable(ReportData, "Materials", "select s.Name as Section, d.Qty, d.Mfr, d.Catalogno, d.Description, d.Unit from SectionInfo s inner join SectionDetail d on d.[job id] = s.[id#] where s.jobid = ? order by s.[id#], d.Tag", jobidnumber)
        ShowReportTables(ReportViewer1, ReportData)
    End Sub
End Class
