Public Class MaterialReport2AUK

    ''' <summary>
    ''' Each Fill replaces its table's rows, and all three must be filled before the refresh reads
    ''' them through the binding sources.
    ''' </summary>
    Private Sub MaterialReport2AUK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'add estimate information data
        Me.EstimateInfoTableAdapter.Fill(Me.estimateDataSet2.EstimateInfo, jobidnumber)

        'add customer Information
        Me.CustomerInfoTableAdapter.Fill(Me.estimateDataSet1.CustomerInfo, CNS)

        'add estimate deatil data
        Me.EstimateDetailTableAdapter.Fill(Me.estimateDataSet3.EstimateDetail, jobidnumber)

        'finalize report
        Me.ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.FullPage
        Me.ReportViewer1.RefreshReport()

    End Sub
End Class
