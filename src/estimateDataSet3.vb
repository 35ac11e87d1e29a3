Option Strict Off
Option Explicit On
''' <summary>
''' Typed DataSet with the table EstimateDetail of the estimate DB: the lines of one estimate in line order (the MaterialReport2A* forms fill it with jobidnumber).
''' Columns as in the table, in its order.
''' </summary>
Public Class estimateDataSet3
    Inherits System.Data.DataSet

    ''' <summary>
    ''' The set's single table, created in the constructor and registered in Tables, so the
    ''' EstimateDetail property and the DataSet share one instance.
    ''' </summary>
    Private tableEstimateDetail As EstimateDetailDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "estimateDataSet3"
        Me.tableEstimateDetail = New EstimateDetailDataTable
        Me.Tables.Add(Me.tableEstimateDetail)
    End Sub

    Public ReadOnly Property EstimateDetail() As EstimateDetailDataTable
        Get
            Return Me.tableEstimateDetail
        End Get
    End Property

    Public Class EstimateDetailDataTable
        Inherits System.Data.DataTable

        ''' <summary>
        ''' The declared types decide what each row stores. Tag and ItemId are Double, the money
        ''' totals are Decimal, and "job id", with its space, is the column the adapter filters on.
        ''' </summary>
        Public Sub New()
            MyBase.New("EstimateDetail")
            Me.Columns.Add("Tag", GetType(Double))
            Me.Columns.Add("Mfr", GetType(String))
            Me.Columns.Add("Catalogno", GetType(String))
            Me.Columns.Add("Qty", GetType(Double))
            Me.Columns.Add("Description", GetType(String))
            Me.Columns.Add("Unit", GetType(String))
            Me.Columns.Add("Matcost", GetType(Decimal))
            Me.Columns.Add("Labrate", GetType(Double))
            Me.Columns.Add("Tax", GetType(Double))
            Me.Columns.Add("Totmat", GetType(Decimal))
            Me.Columns.Add("Totlab", GetType(Double))
            Me.Columns.Add("Tottax", GetType(Decimal))
            Me.Columns.Add("SectionNumber", GetType(Integer))
            Me.Columns.Add("SectionName", GetType(String))
            Me.Columns.Add("ItemId", GetType(Double))
            Me.Columns.Add("DetailId", GetType(Integer))
            Me.Columns.Add("Markup", GetType(Double))
            Me.Columns.Add("job id", GetType(Integer))
        End Sub
    End Class
End Class

Namespace estimateDataSet3TableAdapters

    ''' <summary>
    ''' Fills EstimateDetail from the estimate DB (dftprovstring and dftopenstring) through ADODB.
    ''' </summary>
    Public Class EstimateDetailTableAdapter
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' True empties the table before each Fill. When it is False, the lines of another estimate
        ''' are appended after the existing rows.
        ''' </summary>
        Public Property ClearBeforeFill As Boolean = True

        ''' <summary>
        ''' Loads every line of one estimate and returns the row count. An estimate with no lines
        ''' gives 0, and also an empty table when ClearBeforeFill is True.
        ''' </summary>
        Public Function Fill(ByVal dataTable As estimateDataSet3.EstimateDetailDataTable, ByVal JobID As Integer) As Integer
            Dim conn As New ADODB.Connection
            Dim rs As New ADODB.Recordset
            If Me.ClearBeforeFill Then dataTable.Clear()
            ' order by Tag returns the lines in Tag order, and Fill adds them in that order. [job
            ' id] needs brackets because of its space.
            open_key(rs, conn, "select * from [EstimateDetail] where [job id] = ? order by Tag", CDbl(JobID))
            ' Fill copies the ADO Recordset's rows into the table named TableName and returns how
            ' many rows it added.
            Fill = New System.Data.OleDb.OleDbDataAdapter().Fill(dataTable.DataSet, rs, dataTable.TableName)
            ' The recordset is closed before its connection, and each only if still open.
            If rs.State = 1 Then rs.Close()
            If conn.State = 1 Then conn.Close()
        End Function
    End Class

End Namespace
