<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaterialReport2A
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        Dim ReportDataSource2 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        Dim ReportDataSource3 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MaterialReport2A))
        Me.EstimateInfoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.estimateDataSet2 = New Estimating_Lite.estimateDataSet2
        Me.CustomerInfoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.estimateDataSet1 = New Estimating_Lite.estimateDataSet1
        Me.EstimateDetailBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.estimateDataSet3 = New Estimating_Lite.estimateDataSet3
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.EstimateInfoTableAdapter = New Estimating_Lite.estimateDataSet2TableAdapters.EstimateInfoTableAdapter
        Me.CustomerInfoTableAdapter = New Estimating_Lite.estimateDataSet1TableAdapters.CustomerInfoTableAdapter
        Me.EstimateDetailTableAdapter = New Estimating_Lite.estimateDataSet3TableAdapters.EstimateDetailTableAdapter
        CType(Me.EstimateInfoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.estimateDataSet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CustomerInfoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.estimateDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EstimateDetailBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.estimateDataSet3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EstimateInfoBindingSource
        '
        Me.EstimateInfoBindingSource.DataMember = "EstimateInfo"
        Me.EstimateInfoBindingSource.DataSource = Me.estimateDataSet2
        '
        'estimateDataSet2
        '
        Me.estimateDataSet2.DataSetName = "estimateDataSet2"
        Me.estimateDataSet2.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'CustomerInfoBindingSource
        '
        Me.CustomerInfoBindingSource.DataMember = "CustomerInfo"
        Me.CustomerInfoBindingSource.DataSource = Me.estimateDataSet1
        '
        'estimateDataSet1
        '
        Me.estimateDataSet1.DataSetName = "estimateDataSet1"
        Me.estimateDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'EstimateDetailBindingSource
        '
        Me.EstimateDetailBindingSource.DataMember = "EstimateDetail"
        Me.EstimateDetailBindingSource.DataSource = Me.estimateDataSet3
        '
        'estimateDataSet3
        '
        Me.estimateDataSet3.DataSetName = "estimateDataSet3"
        Me.estimateDataSet3.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "estimateDataSet2_EstimateInfo"
        ReportDataSource1.Value = Me.EstimateInfoBindingSource
        ReportDataSource2.Name = "estimateDataSet1_CustomerInfo"
        ReportDataSource2.Value = Me.CustomerInfoBindingSource
        ReportDataSource3.Name = "estimateDataSet3_EstimateDetail"
        ReportDataSource3.Value = Me.EstimateDetailBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource2)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource3)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "Estimating_Lite.MaterialReport2A.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.ShowBackButton = False
        Me.ReportViewer1.ShowContextMenu = False
        Me.ReportViewer1.ShowCredentialPrompts = False
        Me.ReportViewer1.ShowDocumentMapButton = False
        Me.ReportViewer1.ShowFindControls = False
        Me.ReportViewer1.ShowParameterPrompts = False
        Me.ReportViewer1.ShowPromptAreaButton = False
        Me.ReportViewer1.ShowRefreshButton = False
        Me.ReportViewer1.ShowStopButton = False
        Me.ReportViewer1.Size = New System.Drawing.Size(753, 508)
        Me.ReportViewer1.TabIndex = 0
        '
        'EstimateInfoTableAdapter
        '
        Me.EstimateInfoTableAdapter.ClearBeforeFill = True
        '
        'CustomerInfoTableAdapter
        '
        Me.CustomerInfoTableAdapter.ClearBeforeFill = True
        '
        'EstimateDetailTableAdapter
        '
        Me.EstimateDetailTableAdapter.ClearBeforeFill = True
        '
        'MaterialReport2A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MaterialReport2A"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MaterialReport"
        CType(Me.EstimateInfoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.estimateDataSet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CustomerInfoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.estimateDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EstimateDetailBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.estimateDataSet3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents EstimateInfoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents estimateDataSet2 As Estimating_Lite.estimateDataSet2
    Friend WithEvents CustomerInfoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents estimateDataSet1 As Estimating_Lite.estimateDataSet1
    Friend WithEvents EstimateDetailBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents estimateDataSet3 As Estimating_Lite.estimateDataSet3
    Friend WithEvents EstimateInfoTableAdapter As Estimating_Lite.estimateDataSet2TableAdapters.EstimateInfoTableAdapter
    Friend WithEvents CustomerInfoTableAdapter As Estimating_Lite.estimateDataSet1TableAdapters.CustomerInfoTableAdapter
    Friend WithEvents EstimateDetailTableAdapter As Estimating_Lite.estimateDataSet3TableAdapters.EstimateDetailTableAdapter
End Class
