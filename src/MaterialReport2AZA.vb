''' <summary>
''' On load, fills three datasets with estimate, customer and estimate-detail rows, then renders
''' them in the report viewer at full-page zoom.
''' </summary>
Public Class MaterialReport2AZA

    Private Sub MaterialReport2AZA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.EstimateInfoTableAdapter.Fill(Me.estimateDataSet2.EstimateInfo, jobidnumber)
        Me.CustomerInfoTableAdapter.Fill(Me.estimateDataSet1.CustomerInfo, CNS)
        Me.EstimateDetailTableAdapter.Fill(Me.estimateDataSet3.EstimateDetail, jobidnumber)

        ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.FullPage
        ' Refresh runs after every Fill so the report renders the loaded rows.
        ReportViewer1.RefreshReport()

    End Sub
End Class
