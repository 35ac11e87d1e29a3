Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Proposal (USA) for the current job (jobidnumber), whose EstimateInfo row the Proposal
''' menu has just given the whole-number total (EstTotal), the total in words (nts) and the terms:
''' company (left out on letterhead, lh), customer, job, total and terms, from the estimateDataSet5 shape.
''' </summary>
Friend Class Proposal
    Inherits System.Windows.Forms.Form

    Public WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Public ReportData As New estimateDataSet5
    Public Blocks As New DataSet

    Public Sub New()
        MyBase.New()
        Me.Text = "Proposal"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Proposal"
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(ReportViewer1)
        ' The set keeps Access's text lengths; the estimate DB may hold longer text.
        Me.ReportData.EnforceConstraints = False
    End Sub

    ' ProposalA4, ProposalUK, ProposalZA and Form9 differ only in layout, so they are this window
    ' under other names. Each block of the proposal is a table of the one row.
    Private Sub Proposal_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        FillReportTable(ReportData, "DataTable1", "select e.*, c.*, u.CustomerAdress, u.Customer2ndAdress, u.CustomerCity, u.CustomerState, u.CustomerZip, u.CustomerPhone, u.CustomerPhone1 from EstimateInfo e left join CustomerInfo u on u.CustomerName = e.CustomerName left join CompanyInfo c on 1 = 1 where e.[JobID#] = ?", jobidnumber)
        Blocks.Tables.Clear()
        If Not lh Then Blocks.Tables.Add(ReportData.DataTable1.DefaultView.ToTable("Company", False, "CompanyName", "Company Adress", "CompanyAdress2", "CompanyCity", "CompanyState", "CompanyZip", "CompanyPhone", "CompanyPhone1", "LicenseNumber"))
        Blocks.Tables.Add(ReportData.DataTable1.DefaultView.ToTable("Customer", False, "CustomerName", "CustomerAdress", "Customer2ndAdress", "CustomerCity", "CustomerState", "CustomerZip", "CustomerPhone"))
        Blocks.Tables.Add(ReportData.DataTable1.DefaultView.ToTable("Job", False, "JobID#", "Date", "JobName-Location", "JobDescription", "Job Description1"))
        Blocks.Tables.Add(ReportData.DataTable1.DefaultView.ToTable("Total", False, "EstTotal", "nts"))
        Blocks.Tables.Add(ReportData.DataTable1.DefaultView.ToTable("Terms", False, "terms"))
        ShowReportTables(ReportViewer1, Blocks)
    End Sub
End Class
