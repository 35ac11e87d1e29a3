''' <summary>
''' Fills the estimate info, customer and estimate detail tables for the current job and customer,
''' then shows them in a full-page report viewer; whenever this form is deactivated, ReturnForm is
''' brought to the front and focused.
''' </summary>
Public Class MaterialReport2A

    Private Sub MaterialReport2A_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ReturnForm.BringToFront()
        ReturnForm.Focus()
    End Sub

    Private Sub MaterialReport2A_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'add estimate information data
        Me.EstimateInfoTableAdapter.Fill(Me.estimateDataSet2.EstimateInfo, jobidnumber)

        'add customer Information
        Me.CustomerInfoTableAdapter.Fill(Me.estimateDataSet1.CustomerInfo, CNS)

        'add estimate deatil data
        Me.EstimateDetailTableAdapter.Fill(Me.estimateDataSet3.EstimateDetail, jobidnumber)

        'finalize report
        Me.ReportViewer1.RefreshReport()
        ' Zoom is set after the first refresh, so the report is refreshed again at full-page zoom.
        Me.ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.FullPage
        Me.ReportViewer1.RefreshReport()

    End Sub
End Class
