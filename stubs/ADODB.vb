' Stand-in for ADODB (Microsoft ActiveX Data Objects 2.x, the COM interop "ADODB"):
' Connection, Recordset, Fields/Field, Command/Parameters and the enums the program uses.
' The SQL goes to SQLite through Mono.Data.Sqlite: "data SOURCE=<path>" names an SQLite file
' (the .mdb/.est names stay). A Recordset holds a snapshot of its rows (static cursor); edits
' are written back by SQLite rowid. Errors are COMExceptions with ADO/Jet's HRESULTs, so
' Err.Number matches what the code tests.
Namespace Global.ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum AffectEnum
        adAffectCurrent = 1
    End Enum

    Public Enum DataTypeEnum
        adDouble = 5
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum FieldAttributeEnum
        adFldUnspecified = -1
    End Enum

    ' The HRESULTs ADO and Jet give, raised as COMException. Err.Number is the HRESULT, except
    ' for ADO's own 0x800A.... codes, where VB gives the low word (3021, 3704 ...) as VB6 did.
    Friend NotInheritable Class AdoErrors
        Public Const E_FAIL As Integer = &H80004005               ' Jet: file not found, general error
        Public Const NO_SUCH_TABLE As Integer = &H80040E37        ' input table or query not found
        Public Const NO_VALUE_GIVEN As Integer = &H80040E10       ' unknown column name
        Public Const SYNTAX_ERROR As Integer = &H80040E14         ' syntax error in the statement
        Public Const DELETED_ROW As Integer = &H80040E23          ' row handle refers to a deleted row
        Public Const TYPE_MISMATCH As Integer = &H80020005        ' value does not fit the field
        Public Const BOF_OR_EOF As Integer = &H800A0BCD           ' 3021 Either BOF or EOF is True
        Public Const ITEM_NOT_FOUND As Integer = &H800A0CC1       ' 3265 Item cannot be found
        Public Const NOT_IN_CONTEXT As Integer = &H800A0C93       ' 3219 Operation not allowed in this context
        Public Const OBJECT_CLOSED As Integer = &H800A0E78        ' 3704 not allowed when the object is closed
        Public Const OBJECT_OPEN As Integer = &H800A0E79          ' 3705 not allowed when the object is open
        Public Const BAD_CONNECTION As Integer = &H800A0E7D       ' 3709 connection closed or invalid

        Public Shared Function Fail(ByVal hr As Integer, ByVal message As String) As Global.System.Runtime.InteropServices.COMException
            Return New Global.System.Runtime.InteropServices.COMException(message, hr)
        End Function

        ' An SQLite error in Jet's terms.
        Public Shared Function FromSqlite(ByVal ex As Exception, ByVal sql As String) As Global.System.Runtime.InteropServices.COMException
            Dim msg As String = ex.Message
            Dim m As Global.System.Text.RegularExpressions.Match = Global.System.Text.RegularExpressions.Regex.Match(msg, "no such table: *(\S+)", Global.System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            If m.Success Then
                Return Fail(NO_SUCH_TABLE, "The Microsoft Jet database engine cannot find the input table or query '" & m.Groups(1).Value & "'.  Make sure it exists and that its name is spelled correctly.")
            End If
            If msg.IndexOf("no such column", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Return Fail(NO_VALUE_GIVEN, "No value given for one or more required parameters. (" & msg & ")")
            End If
            If msg.IndexOf("syntax error", StringComparison.OrdinalIgnoreCase) >= 0 OrElse msg.IndexOf("incomplete input", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Return Fail(SYNTAX_ERROR, "Syntax error in query expression '" & sql & "'. (" & msg & ")")
            End If
            Return Fail(E_FAIL, msg)
        End Function
    End Class

    Public Class Connection
        Friend Db As Global.Mono.Data.Sqlite.SqliteConnection
        Friend ReadOnly OpenRecordsets As New List(Of Recordset)

        Public ReadOnly Property State As Integer
            Get
                Return If(Db Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        ''' <summary>
        ''' UserID, Password and Options are ignored, as is any provider named in ConnectionString,
        ''' and only the data source path is used. ADO passes all of them to the provider.
        ''' </summary>
        Public Sub Open(Optional ByVal ConnectionString As String = "", Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
            If Db IsNot Nothing Then Throw AdoErrors.Fail(AdoErrors.OBJECT_OPEN, "Operation is not allowed when the object is open.")
            Dim m As Global.System.Text.RegularExpressions.Match = Global.System.Text.RegularExpressions.Regex.Match(ConnectionString, "data\s+source\s*=\s*([^;]*)", Global.System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            ' Paths built with "\" name the same file here ("/" for SQLite's own open).
            Dim path As String = If(m.Success, m.Groups(1).Value.Trim().Replace("\"c, "/"c), "")
            ' SQLite would make a new empty file: Jet reports a missing one.
            If path = "" OrElse Not Global.System.IO.File.Exists(path) Then
                Throw AdoErrors.Fail(AdoErrors.E_FAIL, "Could not find file '" & path & "'.")
            End If
            Dim c As New Global.Mono.Data.Sqlite.SqliteConnection("Data Source=" & path & ";Version=3;FailIfMissing=True;Pooling=False;Default Timeout=30")
            Try
                c.Open()
            Catch ex As Exception
                c.Dispose()
                Throw AdoErrors.FromSqlite(ex, "")
            End Try
            Db = c
        End Sub

        ' Closing the connection closes its recordsets and drops their pending edits (ADO).
        Public Sub Close()
            If Db Is Nothing Then Throw AdoErrors.Fail(AdoErrors.OBJECT_CLOSED, "Operation is not allowed when the object is closed.")
            For Each rs As Recordset In OpenRecordsets.ToArray()
                rs.Shut()
            Next
            OpenRecordsets.Clear()
            Db.Close()
            Db.Dispose()
            Db = Nothing
        End Sub
    End Class

    Public Class Field
        Private ReadOnly rs As Recordset
        Private ReadOnly index As Integer

        Friend Sub New(ByVal owner As Recordset, ByVal i As Integer)
            rs = owner
            index = i
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return rs.ColumnNames(index)
            End Get
        End Property

        Public Property Value As Object
            Get
                Return rs.GetValue(index)
            End Get
            Set(ByVal v As Object)
                rs.SetValue(index, v)
            End Set
        End Property
    End Class

    Public Class Fields
        Private ReadOnly rs As Recordset

        Friend Sub New(ByVal owner As Recordset)
            rs = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                rs.CheckOpen()
                Return rs.ColumnNames.Length
            End Get
        End Property

        ' By position (any number) or by name (a String, any case).
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                rs.CheckOpen()
                Dim i As Integer = -1
                If TypeOf Index Is String Then
                    i = Array.FindIndex(rs.ColumnNames, Function(n) String.Equals(n, CStr(Index), StringComparison.OrdinalIgnoreCase))
                ElseIf Index IsNot Nothing AndAlso IsNumeric(Index) Then
                    i = CInt(Index)
                End If
                If i < 0 OrElse i >= rs.ColumnNames.Length Then
                    Throw AdoErrors.Fail(AdoErrors.ITEM_NOT_FOUND, "Item cannot be found in the collection corresponding to the requested name or ordinal.")
                End If
                Return New Field(rs, i)
            End Get
        End Property
    End Class

    Public Class Parameter
        Friend Value As Object
    End Class

    Public Class Parameters
        Friend ReadOnly List As New List(Of Parameter)

        Public Sub Append(ByVal Object1 As Object)
            List.Add(Object1)
        End Sub
    End Class

    ' Only as a Recordset.Open source: CommandText with "?" placeholders, filled in order.
    Public Class Command
        Public Property ActiveConnection As Object
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New Parameters

        ''' <summary>
        ''' Name, Type, Direction and Size are dropped and only Value is kept, whereas ADO's
        ''' CreateParameter sets each of them on the new Parameter.
        ''' </summary>
        Public Function CreateParameter(Optional ByVal Name As String = "", Optional ByVal Type As DataTypeEnum = 0, Optional ByVal Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
            Return New Parameter With {.Value = Value}
        End Function
    End Class

    Public Class Recordset
        Private Const RowIdName As String = "__adodb_rowid__"

        Private conn As Connection
        Private isOpen As Boolean
        Private table As String                 ' the table of "select * from T ...", else Nothing (read-only)
        Friend ColumnNames As String() = New String() {}
        Private columnTypes As String() = New String() {}
        Private rows As New List(Of Object())
        Private rowIds As New List(Of Long)
        Private pos As Integer
        Private onDeleted As Boolean            ' the current row was just deleted
        Private editBuffer As Object()          ' pending AddNew or edit
        Private editChanged As Boolean()
        Private adding As Boolean
        Private ReadOnly fieldsCollection As Fields

        Public Sub New()
            fieldsCollection = New Fields(Me)
        End Sub

        Public ReadOnly Property State As Integer
            Get
                Return If(isOpen, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return fieldsCollection
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return fieldsCollection(Index)
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                CheckOpen()
                If adding OrElse onDeleted Then Return False
                Return rows.Count = 0 OrElse pos < 0
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                CheckOpen()
                If adding OrElse onDeleted Then Return False
                Return pos >= rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Always the number of loaded rows, whatever CursorType was requested. ADO reports -1 for
        ''' a forward-only cursor.
        ''' </summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                CheckOpen()
                Return rows.Count
            End Get
        End Property

        Friend Sub CheckOpen()
            If Not isOpen Then Throw AdoErrors.Fail(AdoErrors.OBJECT_CLOSED, "Operation is not allowed when the object is closed.")
        End Sub

        ' Source: SQL text or a Command. Row-returning SQL loads every row now (no lock is held);
        ' other statements (ALTER TABLE ...) are run and leave the recordset closed, as in ADO.
        Public Sub Open(Optional ByVal Source As Object = Nothing, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional ByVal Options As Integer = -1)
            If isOpen Then Throw AdoErrors.Fail(AdoErrors.OBJECT_OPEN, "Operation is not allowed when the object is open.")
            Dim sql As String
            Dim params As New List(Of Object)
            If TypeOf Source Is Command Then
                Dim cmd As Command = Source
                sql = cmd.CommandText
                If ActiveConnection Is Nothing Then ActiveConnection = cmd.ActiveConnection
                For Each p As Parameter In cmd.Parameters.List
                    params.Add(p.Value)
                Next
            Else
                sql = CStr(Source)
            End If
            ' Only a Connection object is accepted here. A connection string passed as
            ' ActiveConnection gives the closed-or-invalid error in this stub, while ADO opens a
            ' connection from that string.
            Dim c As Connection = TryCast(ActiveConnection, Connection)
            If c Is Nothing OrElse c.Db Is Nothing Then
                Throw AdoErrors.Fail(AdoErrors.BAD_CONNECTION, "The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
            End If
            sql = NumberPlaceholders(sql)

            If Not Global.System.Text.RegularExpressions.Regex.IsMatch(sql, "^\s*\(*\s*select\b", Global.System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                Using cmd As Global.Mono.Data.Sqlite.SqliteCommand = MakeCommand(c, sql, params)
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Global.Mono.Data.Sqlite.SqliteException
                        Throw AdoErrors.FromSqlite(ex, sql)
                    End Try
                End Using
                Exit Sub
            End If

            ' "select * from T ..." also selects the rowid, so edits can be written back.
            Dim m As Global.System.Text.RegularExpressions.Match = Global.System.Text.RegularExpressions.Regex.Match(sql, "^\s*select\s+\*\s+from\s+(\[[^\]]+\]|[A-Za-z_][A-Za-z0-9_#$]*)(.*)$", Global.System.Text.RegularExpressions.RegexOptions.IgnoreCase Or Global.System.Text.RegularExpressions.RegexOptions.Singleline)
            Dim loaded As Boolean = False
            table = Nothing
            If m.Success Then
                Try
                    Load(c, "select _rowid_ as [" & RowIdName & "], * from " & m.Groups(1).Value & m.Groups(2).Value, params, True)
                    table = m.Groups(1).Value.Trim("["c, "]"c)
                    loaded = True
                Catch ex As Global.Mono.Data.Sqlite.SqliteException
                    If ex.Message.IndexOf("no such table", StringComparison.OrdinalIgnoreCase) >= 0 Then Throw AdoErrors.FromSqlite(ex, sql)
                End Try
            End If
            If Not loaded Then
                Try
                    Load(c, sql, params, False)
                Catch ex As Global.Mono.Data.Sqlite.SqliteException
                    Throw AdoErrors.FromSqlite(ex, sql)
                End Try
            End If
            conn = c
            c.OpenRecordsets.Add(Me)
            isOpen = True
            pos = 0
            onDeleted = False
            editBuffer = Nothing
            adding = False
        End Sub

        ' "?" placeholders (outside quotes and brackets) become @p0, @p1, ...
        Private Shared Function NumberPlaceholders(ByVal sql As String) As String
            Dim sb As New Global.System.Text.StringBuilder
            Dim n As Integer = 0
            Dim close As Char = Nothing
            For Each ch As Char In sql
                If close <> Nothing Then
                    If ch = close Then close = Nothing
                    sb.Append(ch)
                ElseIf ch = "'"c OrElse ch = """"c Then
                    close = ch
                    sb.Append(ch)
                ElseIf ch = "["c Then
                    close = "]"c
                    sb.Append(ch)
                ElseIf ch = "?"c Then
                    sb.Append("@p" & n)
                    n += 1
                Else
                    sb.Append(ch)
                End If
            Next
            Return sb.ToString()
        End Function

        Private Shared Function MakeCommand(ByVal c As Connection, ByVal sql As String, ByVal params As List(Of Object)) As Global.Mono.Data.Sqlite.SqliteCommand
            Dim cmd As Global.Mono.Data.Sqlite.SqliteCommand = c.Db.CreateCommand()
            cmd.CommandText = sql
            For i As Integer = 0 To params.Count - 1
                cmd.Parameters.Add(New Global.Mono.Data.Sqlite.SqliteParameter("@p" & i, ToDb(params(i))))
            Next
            Return cmd
        End Function

        Private Sub Load(ByVal c As Connection, ByVal sql As String, ByVal params As List(Of Object), ByVal withRowId As Boolean)
            Dim first As Integer = If(withRowId, 1, 0)
            Dim newRows As New List(Of Object())
            Dim newIds As New List(Of Long)
            Using cmd As Global.Mono.Data.Sqlite.SqliteCommand = MakeCommand(c, sql, params)
                Using r As Global.Mono.Data.Sqlite.SqliteDataReader = cmd.ExecuteReader()
                    Dim n As Integer = r.FieldCount - first
                    Dim names(n - 1) As String
                    Dim types(n - 1) As String
                    For i As Integer = 0 To n - 1
                        names(i) = r.GetName(i + first)
                        types(i) = DeclaredType(r, i + first)
                    Next
                    Do While r.Read()
                        Dim row(n - 1) As Object
                        For i As Integer = 0 To n - 1
                            row(i) = ReadValue(r, i + first, types(i))
                        Next
                        newRows.Add(row)
                        newIds.Add(If(withRowId AndAlso Not r.IsDBNull(0), Convert.ToInt64(r.GetValue(0)), -1L))
                    Loop
                    ColumnNames = names
                    columnTypes = types
                End Using
            End Using
            rows = newRows
            rowIds = newIds
        End Sub

        Private Shared Function DeclaredType(ByVal r As Global.Mono.Data.Sqlite.SqliteDataReader, ByVal i As Integer) As String
            Try
                Return If(r.GetDataTypeName(i), "").ToUpperInvariant()
            Catch
                Return ""
            End Try
        End Function

        Private Shared Function ReadValue(ByVal r As Global.Mono.Data.Sqlite.SqliteDataReader, ByVal i As Integer, ByVal declared As String) As Object
            If r.IsDBNull(i) Then Return DBNull.Value
            Dim v As Object
            Try
                v = r.GetValue(i)
            Catch
                v = r.GetString(i)
            End Try
            Try
                Return Coerce(v, declared)
            Catch
                Return v
            End Try
        End Function

        ' The .NET type Jet hands back for a column of this declared type (Object: as stored).
        Private Shared Function TypeFor(ByVal d As String) As Type
            If d.Contains("CHAR") OrElse d.Contains("TEXT") OrElse d.Contains("CLOB") OrElse d.Contains("MEMO") Then Return GetType(String)
            If d.Contains("DATE") OrElse d.Contains("TIME") Then Return GetType(Date)
            If d.Contains("BOOL") OrElse d.Contains("BIT") OrElse d.Contains("YESNO") Then Return GetType(Boolean)
            If d.Contains("INT") OrElse d.Contains("COUNTER") OrElse d.Contains("LONG") OrElse d.Contains("SHORT") OrElse d.Contains("BYTE") Then Return GetType(Integer)
            If d.Contains("CURRENCY") OrElse d.Contains("MONEY") OrElse d.Contains("DECIMAL") Then Return GetType(Decimal)
            If d.Contains("REAL") OrElse d.Contains("FLOA") OrElse d.Contains("DOUB") OrElse d.Contains("SINGLE") OrElse d.Contains("NUMERIC") OrElse d.Contains("NUMBER") Then Return GetType(Double)
            Return GetType(Object)
        End Function

        ' The .NET type of field i's values (for OleDbDataAdapter.Fill).
        Friend Function FieldType(ByVal i As Integer) As Type
            Return TypeFor(columnTypes(i))
        End Function

        Private Shared Function Coerce(ByVal v As Object, ByVal declared As String) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Dim t As Type = TypeFor(declared)
            If t Is GetType(String) Then Return CStr(v)
            If t Is GetType(Date) Then Return CDate(v)
            If t Is GetType(Boolean) Then Return CBool(v)
            If t Is GetType(Decimal) Then Return CDec(ToNumber(v))
            If t Is GetType(Double) Then Return ToNumber(v)
            If t Is GetType(Integer) Then
                Dim d As Double = ToNumber(v)
                If d >= Integer.MinValue AndAlso d <= Integer.MaxValue Then Return CInt(d)
                Return CLng(d)
            End If
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Return v
        End Function

        Private Shared Function ToNumber(ByVal v As Object) As Double
            If TypeOf v Is String Then
                If Not IsNumeric(v) Then Throw AdoErrors.Fail(AdoErrors.TYPE_MISMATCH, "Type mismatch.")
                Return CDbl(v)
            End If
            If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
            If TypeOf v Is Date Then Return CDate(v).ToOADate()
            Return Convert.ToDouble(v)
        End Function

        Private Shared Function ToDb(ByVal v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            ' Decimal values are written as Double, so a money amount passes through binary
            ' floating point. Jet's Currency type instead stores a fixed four decimal places.
            If TypeOf v Is Decimal Then Return CDbl(v)
            Return v
        End Function

        Private Sub CheckRow()
            CheckOpen()
            If onDeleted Then Throw AdoErrors.Fail(AdoErrors.DELETED_ROW, "Row handle referred to a deleted row or a row marked for deletion.")
            If Not adding AndAlso (pos < 0 OrElse pos >= rows.Count) Then
                Throw AdoErrors.Fail(AdoErrors.BOF_OR_EOF, "Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
            End If
        End Sub

        Friend Function GetValue(ByVal i As Integer) As Object
            CheckRow()
            If editBuffer IsNot Nothing Then Return editBuffer(i)
            Return rows(pos)(i)
        End Function

        Friend Sub SetValue(ByVal i As Integer, ByVal v As Object)
            CheckRow()
            ' Only a missing table blocks edits here. The LockType given to Open is never stored,
            ' so a select * from T opened with adLockReadOnly still accepts new values, which ADO
            ' rejects.
            If table Is Nothing Then Throw AdoErrors.Fail(AdoErrors.NOT_IN_CONTEXT, "Current Recordset does not support updating.")
            Dim value As Object
            Try
                value = Coerce(v, columnTypes(i))
            Catch ex As Global.System.Runtime.InteropServices.COMException
                Throw
            Catch
                Throw AdoErrors.Fail(AdoErrors.TYPE_MISMATCH, "Type mismatch.")
            End Try
            If editBuffer Is Nothing Then
                editBuffer = CType(rows(pos).Clone(), Object())
                editChanged = New Boolean(ColumnNames.Length - 1) {}
            End If
            editBuffer(i) = value
            editChanged(i) = True
        End Sub

        ''' <summary>
        ''' AddNew takes no FieldList or Values arguments here. In ADO, these arguments fill and
        ''' save the new row in one call.
        ''' </summary>
        Public Sub AddNew()
            CheckOpen()
            If table Is Nothing Then Throw AdoErrors.Fail(AdoErrors.NOT_IN_CONTEXT, "Current Recordset does not support updating.")
            SavePending()
            editBuffer = New Object(ColumnNames.Length - 1) {}
            For i As Integer = 0 To editBuffer.Length - 1
                editBuffer(i) = DBNull.Value
            Next
            editChanged = New Boolean(ColumnNames.Length - 1) {}
            adding = True
            onDeleted = False
        End Sub

        ' With no pending edit Update does nothing.
        Public Sub Update(Optional ByVal Fields As Object = Nothing, Optional ByVal Values As Object = Nothing)
            ' Fields and Values are ignored. ADO's Update with these arguments first assigns those
            ' values to the current row, but here only earlier SetValue calls are saved.
            CheckOpen()
            SavePending()
        End Sub

        ' Writes the pending AddNew (INSERT) or edit (UPDATE by rowid).
        Private Sub SavePending()
            If editBuffer Is Nothing Then Exit Sub
            Dim cols As New List(Of String)
            Dim params As New List(Of Object)
            For i As Integer = 0 To ColumnNames.Length - 1
                If editChanged(i) Then
                    cols.Add("[" & ColumnNames(i) & "]")
                    params.Add(editBuffer(i))
                End If
            Next
            Dim sql As String
            If adding Then
                If cols.Count = 0 Then
                    sql = "insert into [" & table & "] default values"
                Else
                    Dim marks As New List(Of String)
                    For i As Integer = 0 To cols.Count - 1
                        marks.Add("@p" & i)
                    Next
                    sql = "insert into [" & table & "] (" & String.Join(",", cols) & ") values (" & String.Join(",", marks) & ")"
                End If
            Else
                If cols.Count = 0 Then
                    editBuffer = Nothing
                    Exit Sub
                End If
                Dim sets As New List(Of String)
                For i As Integer = 0 To cols.Count - 1
                    sets.Add(cols(i) & " = @p" & i)
                Next
                sql = "update [" & table & "] set " & String.Join(", ", sets) & " where _rowid_ = @p" & cols.Count
                params.Add(rowIds(pos))
            End If
            Using cmd As Global.Mono.Data.Sqlite.SqliteCommand = MakeCommand(conn, sql, params)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Global.Mono.Data.Sqlite.SqliteException
                    Throw AdoErrors.FromSqlite(ex, sql)
                End Try
            End Using
            If adding Then
                ' Read the new row back: AutoNumber and default values become visible.
                Dim id As Long
                Using cmd As Global.Mono.Data.Sqlite.SqliteCommand = conn.Db.CreateCommand()
                    cmd.CommandText = "select last_insert_rowid()"
                    id = Convert.ToInt64(cmd.ExecuteScalar())
                End Using
                Dim row As Object() = editBuffer
                Using cmd As Global.Mono.Data.Sqlite.SqliteCommand = MakeCommand(conn, "select * from [" & table & "] where _rowid_ = @p0", New List(Of Object) From {id})
                    Using r As Global.Mono.Data.Sqlite.SqliteDataReader = cmd.ExecuteReader()
                        If r.Read() Then
                            For i As Integer = 0 To Math.Min(r.FieldCount, row.Length) - 1
                                row(i) = ReadValue(r, i, columnTypes(i))
                            Next
                        End If
                    End Using
                End Using
                rows.Add(row)
                rowIds.Add(id)
                pos = rows.Count - 1
            Else
                rows(pos) = editBuffer
            End If
            editBuffer = Nothing
            editChanged = Nothing
            adding = False
        End Sub

        ' Deletes the current row; it stays current (unreadable) until the cursor moves.
        Public Sub Delete(Optional ByVal AffectRecords As AffectEnum = AffectEnum.adAffectCurrent)
            CheckRow()
            If table Is Nothing Then Throw AdoErrors.Fail(AdoErrors.NOT_IN_CONTEXT, "Current Recordset does not support updating.")
            If adding Then
                editBuffer = Nothing
                adding = False
                Exit Sub
            End If
            editBuffer = Nothing
            Using cmd As Global.Mono.Data.Sqlite.SqliteCommand = MakeCommand(conn, "delete from [" & table & "] where _rowid_ = @p0", New List(Of Object) From {rowIds(pos)})
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Global.Mono.Data.Sqlite.SqliteException
                    Throw AdoErrors.FromSqlite(ex, "")
                End Try
            End Using
            rows.RemoveAt(pos)
            rowIds.RemoveAt(pos)
            onDeleted = True
        End Sub

        ' Moving saves a pending edit first (ADO's implicit Update).
        Private Sub BeforeMove()
            CheckOpen()
            SavePending()
        End Sub

        Public Sub MoveFirst()
            BeforeMove()
            If rows.Count = 0 Then ThrowBofEof()
            pos = 0
            onDeleted = False
        End Sub

        Public Sub MoveLast()
            BeforeMove()
            If rows.Count = 0 Then ThrowBofEof()
            pos = rows.Count - 1
            onDeleted = False
        End Sub

        Public Sub MoveNext()
            BeforeMove()
            If onDeleted Then
                onDeleted = False       ' the next row has slid into pos
                Exit Sub
            End If
            If pos >= rows.Count Then ThrowBofEof()
            pos += 1
        End Sub

        Public Sub MovePrevious()
            BeforeMove()
            If onDeleted Then
                onDeleted = False
                pos -= 1
                Exit Sub
            End If
            If pos < 0 OrElse rows.Count = 0 Then ThrowBofEof()
            pos -= 1
        End Sub

        Private Shared Sub ThrowBofEof()
            Throw AdoErrors.Fail(AdoErrors.BOF_OR_EOF, "Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
        End Sub

        ' As in ADO, closing with an edit pending is an error (Update first).
        Public Sub Close()
            CheckOpen()
            If editBuffer IsNot Nothing Then Throw AdoErrors.Fail(AdoErrors.NOT_IN_CONTEXT, "Operation is not allowed in this context.")
            Shut()
            conn.OpenRecordsets.Remove(Me)
        End Sub

        ' Closed by its connection: pending edits are dropped.
        Friend Sub Shut()
            isOpen = False
            editBuffer = Nothing
            editChanged = Nothing
            adding = False
            rows = New List(Of Object())
            rowIds = New List(Of Long)
        End Sub
    End Class

End Namespace
