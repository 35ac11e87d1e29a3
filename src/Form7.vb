Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Assembly Report (AU and USA) for the current job: its assemblies' lines with each assembly's totals (the estimateDataSet10 shape); from the assembly windows, the same of one stored assembly.
''' </summary>
Friend Class Form7
    Inherits System.Windows.Forms.Form

    Public WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Public ReportData As New estimateDataSet10
    ''' <summary>The stored assembly (AssemblyInfo AssemblyId) that the assembly windows report; 0 reports the current job's.</summary>
    Public StoredAssembly As Integer

    Public Sub New()
        MyBase.New()
        Me.Text = "Assembly Report"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Form7"
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(ReportViewer1)
        ' The set keeps Access's text lengths; the estimate DB may hold longer text.
        Me.ReportData.EnforceConstraints = False
        ' The totals are money: whole numbers would drop the cents.
        Me.ReportData.DataTable1.Columns("ASMTotalMaterial").DataType = GetType(Decimal)
        Me.ReportData.DataTable1.Columns("ASMTotalLabor").DataType = GetType(Decimal)
        Me.ReportData.DataTable1.Columns("ASMTotal Tax").DataType = GetType(Decimal)
    End Sub

    ' Form7UK and Form7ZA differ only in layout, so they are this window under other names. The
    ' assembly totals are the sums of its lines.
    Private Sub Form7_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        If StoredAssembly <> 0 Then
            FillReportTable(ReportData, "DataTable1", "select a.Name, a.Description, d.ItemId, d.[job id], d.Totlab, d.Tottax, d.Labrate, d.Tax, d.Totmat, d.Unit, d.Matcost, d.Qty, a.jobid, a.AssemblyId as [ID#], d.Description as Desc1, " & _
                "(select sum(Totmat) from AssemblyDetail x where x.[job id] = a.AssemblyId) as ASMTotalMaterial, (select sum(Totlab) from AssemblyDetail x where x.[job id] = a.AssemblyId) as ASMTotalLabor, (select sum(Tottax) from AssemblyDetail x where x.[job id] = a.AssemblyId) as [ASMTotal Tax] " & _
                "from AssemblyInfo a inner join AssemblyDetail d on d.[job id] = a.AssemblyId where a.AssemblyId = ? order by d.Tag", StoredAssembly)
        Else
            FillReportTable(ReportData, "DataTable1", "select e.CustomerName, e.[JobID#], e.[Date], e.[JobName-Location], e.JobDescription, a.Name, a.Description, d.ItemId, d.[job id], d.Totlab, d.Tottax, d.Labrate, d.Tax, d.Totmat, d.Unit, d.Matcost, d.Qty, a.jobid, a.[ID#], d.Description as Desc1, " & _
                "(select sum(Totmat) from EstAssemblyDetail x where x.[job id] = a.[ID#]) as ASMTotalMaterial, (select sum(Totlab) from EstAssemblyDetail x where x.[job id] = a.[ID#]) as ASMTotalLabor, (select sum(Tottax) from EstAssemblyDetail x where x.[job id] = a.[ID#]) as [ASMTotal Tax] " & _
                "from EstimateInfo e inner join EstAsmInfo a on a.jobid = e.[JobID#] inner join EstAssemblyDetail d on d.[job id] = a.[ID#] where e.[JobID#] = ? order by a.[ID#], d.Tag", jobidnumber)
        End If
        ShowReportTables(ReportViewer1, ReportData)
    End Sub

    ''' <summary>Reports > Assembly Report of the assembly windows: this report of stored assembly id.</summary>
    Public Sub ShowAssembly(ByVal id As Integer)
        StoredAssembly = id
        Show()
    End Sub
End Class
