Option Strict Off
Option Explicit On
''' <summary>
''' Typed DataSet with the table EstimateInfo of the estimate DB: the row of one estimate (the MaterialReport2A* forms fill it with jobidnumber).
''' Columns as in the table, in its order.
''' </summary>
Public Class estimateDataSet2
    Inherits System.Data.DataSet

    ''' <summary>
    ''' The set's single table, created once in the constructor and also added to Tables, so
    ''' EstimateInfo and Tables("EstimateInfo") are the same object.
    ''' </summary>
    Private tableEstimateInfo As EstimateInfoDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "estimateDataSet2"
        Me.tableEstimateInfo = New EstimateInfoDataTable
        Me.Tables.Add(Me.tableEstimateInfo)
    End Sub

    Public ReadOnly Property EstimateInfo() As EstimateInfoDataTable
        Get
            Return Me.tableEstimateInfo
        End Get
    End Property

    Public Class EstimateInfoDataTable
        Inherits System.Data.DataTable

        ''' <summary>
        ''' Column names must match the ones the query returns, because Fill matches result columns
        ''' to table columns by name. JobID# keeps its # for that reason.
        ''' </summary>
        Public Sub New()
            MyBase.New("EstimateInfo")
            Me.Columns.Add("CustomerName", GetType(String))
            Me.Columns.Add("JobID#", GetType(Integer))
            Me.Columns.Add("Date", GetType(Date))
            Me.Columns.Add("JobName-Location", GetType(String))
            Me.Columns.Add("JobDescription", GetType(String))
            Me.Columns.Add("DataSourceId", GetType(Integer))
            Me.Columns.Add("Job Description1", GetType(String))
            Me.Columns.Add("EstTotal", GetType(Decimal))
            Me.Columns.Add("nts", GetType(String))
            Me.Columns.Add("terms", GetType(String))
            Me.Columns.Add("AdditionalJobDescription", GetType(String))
            Me.Columns.Add("l1", GetType(String))
            Me.Columns.Add("l2", GetType(String))
            Me.Columns.Add("l3", GetType(String))
            Me.Columns.Add("t1", GetType(String))
            Me.Columns.Add("t2", GetType(String))
            Me.Columns.Add("t3", GetType(String))
            Me.Columns.Add("updated", GetType(String))
            Me.Columns.Add("pd", GetType(Date))
        End Sub
    End Class
End Class

Namespace estimateDataSet2TableAdapters

    ''' <summary>
    ''' Fills EstimateInfo from the estimate DB (dftprovstring and dftopenstring) through ADODB.
    ''' </summary>
    Public Class EstimateInfoTableAdapter
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' True empties the table before each Fill. Set to False, a second Fill appends its rows to
        ''' the rows already present.
        ''' </summary>
        Public Property ClearBeforeFill As Boolean = True

        ''' <summary>
        ''' Returns the number of rows added, which is 0 when no estimate has this JobID.
        ''' </summary>
        Public Function Fill(ByVal dataTable As estimateDataSet2.EstimateInfoDataTable, ByVal JobID As Integer) As Integer
            Dim conn As New ADODB.Connection
            Dim rs As New ADODB.Recordset
            If Me.ClearBeforeFill Then dataTable.Clear()
            ' open_key opens rs on conn with the value bound to the ? placeholder. The key is
            ' passed as a Double, not as the Integer that was received.
            open_key(rs, conn, "select * from [EstimateInfo] where [JobID#] = ?", CDbl(JobID))
            ' This OleDbDataAdapter.Fill overload takes an ADO Recordset. It copies the rows into
            ' the table named TableName inside dataTable's DataSet and returns how many rows it
            ' added.
            Fill = New System.Data.OleDb.OleDbDataAdapter().Fill(dataTable.DataSet, rs, dataTable.TableName)
            ' Closes only what is open, and closes the recordset before the connection it belongs
            ' to.
            If rs.State = 1 Then rs.Close()
            If conn.State = 1 Then conn.Close()
        End Function
    End Class

End Namespace
