' Stand-in for System.Data.OleDb.OleDbDataAdapter (System.Data.dll) in its one use here:
' Fill(DataSet, <ADODB.Recordset>, tableName), which needs COM ADO (Mono's OleDb throws).
' Being source in the program, this class is the one the program's code binds to.
Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter
        ' Copies the recordset's rows, from the current one to EOF, into the DataSet's table
        ' srcTable (made if missing; its columns are the recordset's field names).
        Public Function Fill(ByVal dataSet As Global.System.Data.DataSet, ByVal ADODBRecordSet As Object, ByVal srcTable As String) As Integer
            Dim rs As Global.ADODB.Recordset = ADODBRecordSet
            Dim t As Global.System.Data.DataTable
            If dataSet.Tables.Contains(srcTable) Then
                t = dataSet.Tables(srcTable)
            Else
                t = dataSet.Tables.Add(srcTable)
            End If
            Dim n As Integer = rs.Fields.Count
            For i As Integer = 0 To n - 1
                If Not t.Columns.Contains(rs.Fields(i).Name) Then t.Columns.Add(rs.Fields(i).Name, rs.FieldType(i))
            Next
            Dim added As Integer = 0
            Do Until rs.EOF
                Dim row As Global.System.Data.DataRow = t.NewRow()
                For i As Integer = 0 To n - 1
                    row(rs.Fields(i).Name) = rs.Fields(i).Value
                Next
                t.Rows.Add(row)
                row.AcceptChanges()
                added += 1
                rs.MoveNext()
            Loop
            Return added
        End Function
    End Class

End Namespace
