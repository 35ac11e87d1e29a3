' Stand-in for Microsoft.Reporting.WinForms (the ReportViewer control and its LocalReport renderer),
' which is not to be had here. It renders no .rdlc layout: RefreshReport lists the rows of each
' report data source in a read-only table under the data source's name.
Namespace Global.Microsoft.Reporting.WinForms

    Public Enum ZoomMode
        FullPage = 0
        Percent = 2
    End Enum

    ''' <summary>A named source of report rows (e.g. a BindingSource, DataTable or list).</summary>
    Public Class ReportDataSource
        Public Property Name As String = ""
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class LocalReport
        Public ReadOnly Property DataSources As New System.Collections.ObjectModel.Collection(Of ReportDataSource)
        ''' <summary>The report definition's resource name; shown as the title, not read.</summary>
        Public Property ReportEmbeddedResource As String = ""
    End Class

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly body As New Panel
        Public ReadOnly Property LocalReport As New LocalReport
        Public Property ZoomMode As ZoomMode = ZoomMode.Percent
        Public Property ShowBackButton As Boolean = True
        Public Property ShowContextMenu As Boolean = True
        Public Property ShowCredentialPrompts As Boolean = True
        Public Property ShowDocumentMapButton As Boolean = True
        Public Property ShowFindControls As Boolean = True
        Public Property ShowParameterPrompts As Boolean = True
        Public Property ShowPromptAreaButton As Boolean = True
        Public Property ShowRefreshButton As Boolean = True
        Public Property ShowStopButton As Boolean = True

        Public Sub New()
            body.Dock = DockStyle.Fill
            body.AutoScroll = True
            body.BackColor = SystemColors.Window
            Controls.Add(body)
        End Sub

        ''' <summary>Shows the report title, then for each data source its name and its rows.</summary>
        Public Sub RefreshReport()
            body.SuspendLayout()
            For Each c As Control In body.Controls.Cast(Of Control).ToList()
                c.Dispose()
            Next
            body.Controls.Clear()
            ' Controls docked Top stack upwards in reverse order of adding, so add the last part first.
            For i As Integer = LocalReport.DataSources.Count - 1 To 0 Step -1
                Dim rds As ReportDataSource = LocalReport.DataSources(i)
                Dim grid As New DataGridView
                grid.ReadOnly = True
                grid.AllowUserToAddRows = False
                grid.AllowUserToDeleteRows = False
                grid.RowHeadersVisible = False
                grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                grid.BackgroundColor = SystemColors.Window
                grid.DefaultCellStyle.SelectionBackColor = SystemColors.Window
                grid.DefaultCellStyle.SelectionForeColor = SystemColors.WindowText
                grid.Dock = DockStyle.Top
                grid.Height = grid.ColumnHeadersHeight + Math.Max(1, RowCount(rds.Value)) * grid.RowTemplate.Height + 8 + SystemInformation.HorizontalScrollBarHeight
                grid.DataSource = rds.Value
                body.Controls.Add(grid)
                body.Controls.Add(NewLabel(rds.Name, False))
            Next
            body.Controls.Add(NewLabel(LocalReport.ReportEmbeddedResource, True))
            body.ResumeLayout()
        End Sub

        Private Function NewLabel(ByVal text As String, ByVal title As Boolean) As Label
            Dim l As New Label
            l.Text = text
            l.AutoSize = False
            l.Dock = DockStyle.Top
            l.Height = Font.Height + If(title, 16, 10)
            l.UseMnemonic = False
            l.TextAlign = ContentAlignment.MiddleLeft
            l.Font = New Font(Font.FontFamily, Font.Size + If(title, 2, 0), FontStyle.Bold)
            Return l
        End Function

        Private Shared Function RowCount(ByVal value As Object) As Integer
            If TypeOf value Is System.ComponentModel.IListSource Then value = DirectCast(value, System.ComponentModel.IListSource).GetList()
            If TypeOf value Is ICollection Then Return DirectCast(value, ICollection).Count
            Return 0
        End Function
    End Class

End Namespace
