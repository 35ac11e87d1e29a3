Option Strict Off
Option Explicit On
''' <summary>
''' Typed DataSet with the table CustomerInfo of the estimate DB: the rows of one customer (the MaterialReport2A* forms fill it with CNS).
''' Columns as in the table, in its order.
''' </summary>
Public Class estimateDataSet1
    Inherits System.Data.DataSet

    Private tableCustomerInfo As CustomerInfoDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "estimateDataSet1"
        Me.tableCustomerInfo = New CustomerInfoDataTable
        Me.Tables.Add(Me.tableCustomerInfo)
    End Sub

    Public ReadOnly Property CustomerInfo() As CustomerInfoDataTable
        Get
            Return Me.tableCustomerInfo
        End Get
    End Property

    Public Class CustomerInfoDataTable
        Inherits System.Data.DataTable

        Public Sub New()
            MyBase.New("CustomerInfo")
            Me.Columns.Add("CustomerName", GetType(String))
            Me.Columns.Add("CustomerAdress", GetType(String))
            Me.Columns.Add("Customer2ndAdress", GetType(String))
            Me.Columns.Add("CustomerCity", GetType(String))
            Me.Columns.Add("CustomerState", GetType(String))
            Me.Columns.Add("CustomerZip", GetType(String))
            Me.Columns.Add("CustomerPhone", GetType(String))
            Me.Columns.Add("CustomerPhone1", GetType(String))
        End Sub
    End Class
End Class

Namespace estimateDataSet1TableAdapters

    ''' <summary>
    ''' Fills CustomerInfo from the estimate DB (dftprovstring and dftopenstring) through ADODB.
    ''' </summary>
    Public Class CustomerInfoTableAdapter
        Inherits System.ComponentModel.Component

        Public Property ClearBeforeFill As Boolean = True

        Public Function Fill(ByVal dataTable As estimateDataSet1.CustomerInfoDataTable, ByVal CustomerName As String) As Integer
            Dim conn As New ADODB.Connection
            Dim rs As New ADODB.Recordset
            If Me.ClearBeforeFill Then dataTable.Clear()
            open_key(rs, conn, "select * from [CustomerInfo] where [CustomerName] = ?", CustomerName)
            Fill = New System.Data.OleDb.OleDbDataAdapter().Fill(dataTable.DataSet, rs, dataTable.TableName)
            If rs.State = 1 Then rs.Close()
            If conn.State = 1 Then conn.Close()
        End Function
    End Class

End Namespace
