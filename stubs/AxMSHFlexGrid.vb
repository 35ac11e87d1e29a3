' Stand-in for the MSHFlexGrid ActiveX control (interop assembly AxMSHierarchicalFlexGridLib), which
' Mono cannot host (an AxHost fails when shown). A plain owner-drawn WinForms grid with the members
' the code calls and the grid's documented behaviour for them: string cells, fixed rows/columns,
' a cursor cell (Row, Col) and a selection block (to RowSel, ColSel), TopRow scrolling, Clip,
' FormatString, CellBackColor, column widths in twips (15 twips per pixel).
Namespace Global.AxMSHierarchicalFlexGridLib

    ''' <summary>Arguments of the grid's MouseUp event (VB6 MouseUp(Button, Shift, x, y)).</summary>
    Public Class DMSHFlexGridEvents_MouseUpEvent
        Public button As Short
        Public x As Integer
        Public y As Integer

        ''' <summary>
        ''' Unlike the real MouseUp arguments, which carry the Shift, Ctrl and Alt key state in a
        ''' shift field, this class drops the shift argument and has no field for it, and the grid
        ''' always passes 0.
        ''' </summary>
        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Integer, ByVal y As Integer)
            Me.button = button
            Me.x = x
            Me.y = y
        End Sub
    End Class

    Public Delegate Sub DMSHFlexGridEvents_MouseUpEventHandler(ByVal sender As Object, ByVal e As DMSHFlexGridEvents_MouseUpEvent)

    Public Class AxMSHFlexGrid
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Private Const TwipsPerPixel As Integer = 15
        Private Const DefaultColWidth As Integer = 960 ' twips

        Private ReadOnly cells As New List(Of String())       ' one array per row
        Private ReadOnly backColors As New List(Of Color())   ' Color.Empty = the grid's BackColor
        Private ReadOnly widths As New List(Of Integer)       ' twips, one per column
        Private ReadOnly aligns As New List(Of Char)          ' "<", ">", "^" or " " (general) per column
        Private mFixedRows As Integer = 1
        Private mFixedCols As Integer = 1
        Private mRow As Integer = 1
        Private mCol As Integer = 1
        Private mRowSel As Integer = 1
        Private mColSel As Integer = 1
        Private mTopRow As Integer = 1
        Private leftPixels As Integer                          ' horizontal scroll of the non-fixed columns
        Private mFormatString As String = ""
        Private mOcxState As System.Windows.Forms.AxHost.State
        Private mDataSource As Object
        Private dragging As Boolean
        Private updatingBars As Boolean
        Private ReadOnly vBar As New GridVScrollBar
        Private ReadOnly hBar As New GridHScrollBar

        Public Event Scroll As EventHandler
        Public Event DblClick As EventHandler
        Public Event LeaveCell As EventHandler
        Public Event MouseUpEvent As DMSHFlexGridEvents_MouseUpEventHandler

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            TabStop = True
            Cols = 2
            Rows = 2
            vBar.Visible = False
            hBar.Visible = False
            vBar.Cursor = Cursors.Default
            hBar.Cursor = Cursors.Default
            AddHandler vBar.ValueChanged, AddressOf VBar_ValueChanged
            AddHandler hBar.ValueChanged, AddressOf HBar_ValueChanged
            Controls.Add(vBar)
            Controls.Add(hBar)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>The saved ActiveX state; kept, not used (Nothing is accepted).</summary>
        Public Property OcxState() As System.Windows.Forms.AxHost.State
            Get
                Return mOcxState
            End Get
            Set(ByVal value As System.Windows.Forms.AxHost.State)
                mOcxState = value
            End Set
        End Property

        ''' <summary>Kept only; the cells are always filled one by one.</summary>
        Public Property DataSource() As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                ' The value is only stored; the real control fills its rows and columns from a
                ' bound recordset, while here nothing reads it and the cells stay as set one by
                ' one.
                mDataSource = value
            End Set
        End Property

        Public Property Rows() As Integer
            Get
                Return cells.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Err.Raise(30009, , "Invalid Row value")
                Do While cells.Count < value
                    Dim texts(widths.Count - 1) As String
                    For c As Integer = 0 To texts.Length - 1
                        texts(c) = ""
                    Next
                    cells.Add(texts)
                    backColors.Add(New Color(widths.Count - 1) {})
                Loop
                If cells.Count > value Then
                    cells.RemoveRange(value, cells.Count - value)
                    backColors.RemoveRange(value, backColors.Count - value)
                End If
                If mFixedRows > value Then mFixedRows = value
                ClampCursor()
                GridChanged()
            End Set
        End Property

        Public Property Cols() As Integer
            Get
                Return widths.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Err.Raise(30010, , "Invalid Col value")
                Do While widths.Count < value
                    widths.Add(DefaultColWidth)
                    aligns.Add(" "c)
                Loop
                If widths.Count > value Then
                    widths.RemoveRange(value, widths.Count - value)
                    aligns.RemoveRange(value, aligns.Count - value)
                End If
                For r As Integer = 0 To cells.Count - 1
                    Dim texts() As String = cells(r)
                    Dim oldCount As Integer = texts.Length
                    ReDim Preserve texts(value - 1)
                    For c As Integer = oldCount To value - 1
                        texts(c) = ""
                    Next
                    cells(r) = texts
                    Dim colors() As Color = backColors(r)
                    ReDim Preserve colors(value - 1)
                    backColors(r) = colors
                Next
                If mFixedCols > value Then mFixedCols = value
                ClampCursor()
                GridChanged()
            End Set
        End Property

        Public Property FixedRows() As Integer
            Get
                Return mFixedRows
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value > Rows Then Err.Raise(30009, , "Invalid Row value")
                mFixedRows = value
                ClampCursor()
                GridChanged()
            End Set
        End Property

        Public Property FixedCols() As Integer
            Get
                Return mFixedCols
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value > Cols Then Err.Raise(30010, , "Invalid Col value")
                mFixedCols = value
                ClampCursor()
                GridChanged()
            End Set
        End Property

        ''' <summary>The cursor row. Setting it also sets RowSel and ColSel to the cursor.</summary>
        Public Property Row() As Integer
            Get
                Return mRow
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Rows Then Err.Raise(30009, , "Invalid Row value")
                MoveCursor(value, mCol)
            End Set
        End Property

        ''' <summary>The cursor column. Setting it also sets RowSel and ColSel to the cursor.</summary>
        Public Property Col() As Integer
            Get
                Return mCol
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Cols Then Err.Raise(30010, , "Invalid Col value")
                MoveCursor(mRow, value)
            End Set
        End Property

        Public Property RowSel() As Integer
            Get
                Return mRowSel
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Rows Then Err.Raise(30009, , "Invalid Row value")
                mRowSel = value
                Invalidate()
            End Set
        End Property

        Public Property ColSel() As Integer
            Get
                Return mColSel
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Cols Then Err.Raise(30010, , "Invalid Col value")
                mColSel = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The first non-fixed row shown; set values are kept within the scroll range.</summary>
        Public Property TopRow() As Integer
            Get
                Return mTopRow
            End Get
            Set(ByVal value As Integer)
                SetTopRow(value)
            End Set
        End Property

        Public Function get_TextMatrix(ByVal row As Integer, ByVal col As Integer) As String
            CheckCell(row, col)
            Return cells(row)(col)
        End Function

        ''' <summary>Stores the value as text; DBNull cannot be converted to String (InvalidCastException),
        ''' as with the real control's String parameter.</summary>
        Public Sub set_TextMatrix(ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
            CheckCell(row, col)
            cells(row)(col) = CStr(value)
            Invalidate()
        End Sub

        Public Sub set_ColWidth(ByVal index As Integer, ByVal value As Integer)
            If index < 0 OrElse index >= Cols Then Err.Raise(30010, , "Invalid Col value")
            ' A negative width becomes 0, which hides the column; the real control instead treats
            ' -1 as a reset of the column to its default width.
            widths(index) = Math.Max(0, value)
            GridChanged()
        End Sub

        ''' <summary>The selection's text: cells separated by tabs, rows by carriage returns. Setting it
        ''' fills the selection from such text, from its top left cell; surplus text is ignored.</summary>
        Public Property Clip() As String
            Get
                Dim sb As New System.Text.StringBuilder
                For r As Integer = Math.Min(mRow, mRowSel) To Math.Max(mRow, mRowSel)
                    If r > Math.Min(mRow, mRowSel) Then sb.Append(vbCr)
                    For c As Integer = Math.Min(mCol, mColSel) To Math.Max(mCol, mColSel)
                        If c > Math.Min(mCol, mColSel) Then sb.Append(vbTab)
                        sb.Append(cells(r)(c))
                    Next
                Next
                Return sb.ToString()
            End Get
            Set(ByVal value As String)
                Dim r1 As Integer = Math.Min(mRow, mRowSel), r2 As Integer = Math.Max(mRow, mRowSel)
                Dim c1 As Integer = Math.Min(mCol, mColSel), c2 As Integer = Math.Max(mCol, mColSel)
                Dim lines() As String = If(value, "").Split(ControlChars.Cr)
                For i As Integer = 0 To Math.Min(lines.Length - 1, r2 - r1)
                    Dim parts() As String = lines(i).TrimStart(ControlChars.Lf).Split(ControlChars.Tab)
                    For j As Integer = 0 To Math.Min(parts.Length - 1, c2 - c1)
                        cells(r1 + i)(c1 + j) = parts(j)
                    Next
                Next
                Invalidate()
            End Set
        End Property

        ''' <summary>Appends one row at index Rows; the item's tab-separated parts fill its cells from column 0.</summary>
        Public Sub AddItem(ByVal item As String)
            ' Unlike the real AddItem, which also takes an optional row index to insert at, this
            ' one has no index parameter and can only append.
            Dim n As Integer = Rows
            Rows = n + 1
            Dim parts() As String = If(item, "").Split(ControlChars.Tab)
            For c As Integer = 0 To Math.Min(parts.Length, Cols) - 1
                cells(n)(c) = parts(c)
            Next
            Invalidate()
        End Sub

        ''' <summary>Empties every cell, fixed ones included, and drops cell colours; Rows and Cols stay.</summary>
        Public Sub Clear()
            For r As Integer = 0 To cells.Count - 1
                For c As Integer = 0 To cells(r).Length - 1
                    cells(r)(c) = ""
                    backColors(r)(c) = Color.Empty
                Next
            Next
            Invalidate()
        End Sub

        ''' <summary>"|"-separated column headers, each optionally led by "&lt;" (left), "&gt;" (right) or
        ''' "^" (centre) alignment. Sets row 0's texts, the alignments and widths that fit the headers,
        ''' and adds columns when there are more headers than columns.</summary>
        Public Property FormatString() As String
            Get
                Return mFormatString
            End Get
            Set(ByVal value As String)
                mFormatString = If(value, "")
                ' Only "|" is parsed; the real control also reads text after a ";" as row
                ' headings, whereas here that text stays inside the last column header.
                Dim parts() As String = mFormatString.Split("|"c)
                If parts.Length > Cols Then Cols = parts.Length
                If Rows < 1 Then Rows = 1
                For c As Integer = 0 To parts.Length - 1
                    Dim s As String = parts(c)
                    aligns(c) = " "c
                    If s.Length > 0 AndAlso "<>^".IndexOf(s(0)) >= 0 Then
                        aligns(c) = s(0)
                        s = s.Substring(1)
                    End If
                    cells(0)(c) = s
                    widths(c) = Math.Max(TextRenderer.MeasureText(s, Font).Width + 8, 30) * TwipsPerPixel
                Next
                GridChanged()
            End Set
        End Property

        ''' <summary>The back colour of the cursor cell (Row, Col).</summary>
        Public Property CellBackColor() As Color
            Get
                Dim c As Color = backColors(mRow)(mCol)
                Return If(c.IsEmpty, BackColor, c)
            End Get
            Set(ByVal value As Color)
                backColors(mRow)(mCol) = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The cursor cell's left edge in twips, relative to the grid; reading it first scrolls
        ''' the cell into view, as CellTop, CellWidth and CellHeight do.</summary>
        Public ReadOnly Property CellLeft() As Integer
            Get
                EnsureCellVisible()
                Return ColLeft(mCol) * TwipsPerPixel
            End Get
        End Property

        Public ReadOnly Property CellTop() As Integer
            Get
                EnsureCellVisible()
                Dim y As Integer = If(mRow < mFixedRows, mRow, mFixedRows + mRow - mTopRow) * RowHeight
                Return y * TwipsPerPixel
            End Get
        End Property

        Public ReadOnly Property CellWidth() As Integer
            Get
                EnsureCellVisible()
                Return ColPixels(mCol) * TwipsPerPixel
            End Get
        End Property

        Public ReadOnly Property CellHeight() As Integer
            Get
                EnsureCellVisible()
                Return RowHeight * TwipsPerPixel
            End Get
        End Property

        ' ---- internals ----
        ' The scroll bars never take the focus from the grid.
        Private NotInheritable Class GridVScrollBar
            Inherits VScrollBar
            Public Sub New()
                SetStyle(ControlStyles.Selectable, False)
                TabStop = False
            End Sub
        End Class

        Private NotInheritable Class GridHScrollBar
            Inherits HScrollBar
            Public Sub New()
                SetStyle(ControlStyles.Selectable, False)
                TabStop = False
            End Sub
        End Class


        Private Sub CheckCell(ByVal row As Integer, ByVal col As Integer)
            If row < 0 OrElse row >= Rows OrElse col < 0 OrElse col >= Cols Then Err.Raise(381, , "Subscript out of range")
        End Sub

        ''' <summary>Moves the cursor (raising LeaveCell first if it changes) and collapses the selection onto it.</summary>
        Private Sub MoveCursor(ByVal r As Integer, ByVal c As Integer)
            If r <> mRow OrElse c <> mCol Then RaiseEvent LeaveCell(Me, EventArgs.Empty)
            mRow = r
            mCol = c
            mRowSel = r
            mColSel = c
            Invalidate()
        End Sub

        Private Sub ClampCursor()
            Dim lastRow As Integer = Math.Max(0, Rows - 1), lastCol As Integer = Math.Max(0, Cols - 1)
            mRow = Math.Min(mRow, lastRow)
            mRowSel = Math.Min(mRowSel, lastRow)
            mCol = Math.Min(mCol, lastCol)
            mColSel = Math.Min(mColSel, lastCol)
            ' The cursor stays out of the fixed rows and columns while there are others.
            If Rows > mFixedRows Then
                mRow = Math.Max(mRow, mFixedRows)
                mRowSel = Math.Max(mRowSel, mFixedRows)
            End If
            If Cols > mFixedCols Then
                mCol = Math.Max(mCol, mFixedCols)
                mColSel = Math.Max(mColSel, mFixedCols)
            End If
        End Sub

        Private Sub GridChanged()
            UpdateScrollBars()
            Invalidate()
        End Sub

        Private ReadOnly Property RowHeight() As Integer
            Get
                Return Font.Height + 4
            End Get
        End Property

        Private Function ColPixels(ByVal c As Integer) As Integer
            Return CInt(Math.Round(widths(c) / TwipsPerPixel))
        End Function

        Private Function FixedWidth() As Integer
            Dim w As Integer = 0
            For c As Integer = 0 To mFixedCols - 1
                w += ColPixels(c)
            Next
            Return w
        End Function

        Private Function TotalWidth() As Integer
            Dim w As Integer = 0
            For c As Integer = 0 To Cols - 1
                w += ColPixels(c)
            Next
            Return w
        End Function

        ''' <summary>The cell area, without the scroll bars.</summary>
        Private Function ViewSize() As Size
            Return New Size(ClientSize.Width - If(vBar.Visible, vBar.Width, 0), ClientSize.Height - If(hBar.Visible, hBar.Height, 0))
        End Function

        Private Function VisibleScrollRows() As Integer
            Return Math.Max(1, (ViewSize().Height - mFixedRows * RowHeight) \ RowHeight)
        End Function

        Private Function MaxTopRow() As Integer
            Return Math.Max(mFixedRows, Rows - VisibleScrollRows())
        End Function

        Private Sub SetTopRow(ByVal value As Integer)
            value = Math.Max(mFixedRows, Math.Min(value, MaxTopRow()))
            If value = mTopRow Then Exit Sub
            mTopRow = value
            UpdateScrollBars()
            Invalidate()
            RaiseEvent Scroll(Me, EventArgs.Empty)
        End Sub

        Private Sub UpdateScrollBars()
            If updatingBars Then Exit Sub
            updatingBars = True
            Try
                Dim rh As Integer = RowHeight
                Dim needV As Boolean = False, needH As Boolean = False
                For pass As Integer = 1 To 2
                    Dim availH As Integer = ClientSize.Height - If(needH, hBar.Height, 0)
                    Dim availW As Integer = ClientSize.Width - If(needV, vBar.Width, 0)
                    needV = Rows * rh > availH AndAlso Rows > mFixedRows
                    needH = TotalWidth() > availW
                Next
                vBar.Visible = needV
                hBar.Visible = needH
                Dim view As Size = ViewSize()
                mTopRow = Math.Max(mFixedRows, Math.Min(mTopRow, MaxTopRow()))
                If needV Then
                    vBar.SetBounds(view.Width, 0, vBar.Width, view.Height)
                    vBar.Minimum = mFixedRows
                    vBar.Maximum = Math.Max(mFixedRows, Rows - 1)
                    vBar.LargeChange = VisibleScrollRows()
                    vBar.SmallChange = 1
                    vBar.Value = mTopRow
                End If
                Dim scrollWidth As Integer = TotalWidth() - FixedWidth()
                Dim viewWidth As Integer = Math.Max(1, view.Width - FixedWidth())
                leftPixels = If(needH, Math.Max(0, Math.Min(leftPixels, scrollWidth - viewWidth)), 0)
                If needH Then
                    hBar.SetBounds(0, view.Height, view.Width, hBar.Height)
                    hBar.Minimum = 0
                    hBar.Maximum = Math.Max(0, scrollWidth - 1)
                    hBar.LargeChange = viewWidth
                    hBar.SmallChange = 20
                    hBar.Value = leftPixels
                End If
            Finally
                updatingBars = False
            End Try
        End Sub

        Private Sub VBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Not updatingBars Then SetTopRow(vBar.Value)
        End Sub

        Private Sub HBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            If updatingBars Then Exit Sub
            leftPixels = hBar.Value
            Invalidate()
            RaiseEvent Scroll(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The rows on screen, fixed rows first, with their top edges.</summary>
        Private Iterator Function VisibleRows() As IEnumerable(Of KeyValuePair(Of Integer, Integer))
            Dim y As Integer = 0
            Dim h As Integer = ViewSize().Height
            For r As Integer = 0 To mFixedRows - 1
                Yield New KeyValuePair(Of Integer, Integer)(r, y)
                y += RowHeight
            Next
            Dim r2 As Integer = mTopRow
            Do While r2 < Rows AndAlso y < h
                Yield New KeyValuePair(Of Integer, Integer)(r2, y)
                y += RowHeight
                r2 += 1
            Loop
        End Function

        ''' <summary>The left edge of column c on screen.</summary>
        Private Function ColLeft(ByVal c As Integer) As Integer
            Dim x As Integer = If(c < mFixedCols, 0, FixedWidth() - leftPixels)
            For i As Integer = If(c < mFixedCols, 0, mFixedCols) To c - 1
                x += ColPixels(i)
            Next
            Return x
        End Function

        ''' <summary>The cell under the point, or -1 for the row and/or column where there is none.</summary>
        Private Sub HitTest(ByVal x As Integer, ByVal y As Integer, ByRef row As Integer, ByRef col As Integer)
            row = -1
            col = -1
            For Each kv As KeyValuePair(Of Integer, Integer) In VisibleRows()
                If y >= kv.Value AndAlso y < kv.Value + RowHeight Then row = kv.Key
            Next
            Dim fw As Integer = FixedWidth()
            For c As Integer = 0 To Cols - 1
                If c >= mFixedCols AndAlso x < fw Then Continue For
                Dim l As Integer = ColLeft(c)
                If x >= l AndAlso x < l + ColPixels(c) Then col = c
            Next
        End Sub

        Private Function InSelection(ByVal r As Integer, ByVal c As Integer) As Boolean
            Return r >= Math.Min(mRow, mRowSel) AndAlso r <= Math.Max(mRow, mRowSel) AndAlso c >= Math.Min(mCol, mColSel) AndAlso c <= Math.Max(mCol, mColSel)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim view As Size = ViewSize()
            g.FillRectangle(SystemBrushes.AppWorkspace, 0, 0, ClientSize.Width, ClientSize.Height)
            Dim fw As Integer = FixedWidth()
            Dim rh As Integer = RowHeight
            Using linePen As New Pen(Color.Silver), fixedPen As New Pen(SystemColors.ControlDark)
                For Each kv As KeyValuePair(Of Integer, Integer) In VisibleRows()
                    Dim r As Integer = kv.Key
                    For c As Integer = 0 To Cols - 1
                        Dim w As Integer = ColPixels(c)
                        If w = 0 Then Continue For
                        Dim cell As New Rectangle(ColLeft(c), kv.Value, w, rh)
                        If c >= mFixedCols Then
                            If cell.Right <= fw OrElse cell.Left >= view.Width Then Continue For
                            g.SetClip(New Rectangle(fw, 0, view.Width - fw, view.Height))
                        Else
                            g.SetClip(New Rectangle(0, 0, view.Width, view.Height))
                        End If
                        Dim isFixed As Boolean = r < mFixedRows OrElse c < mFixedCols
                        Dim back As Color, fore As Color = ForeColor
                        If isFixed Then
                            back = SystemColors.Control
                        ElseIf InSelection(r, c) AndAlso Not (r = mRow AndAlso c = mCol) Then
                            back = SystemColors.Highlight
                            fore = SystemColors.HighlightText
                        ElseIf Not backColors(r)(c).IsEmpty Then
                            back = backColors(r)(c)
                        Else
                            back = BackColor
                        End If
                        Using b As New SolidBrush(back)
                            g.FillRectangle(b, cell)
                        End Using
                        g.DrawRectangle(If(isFixed, fixedPen, linePen), cell.X, cell.Y, cell.Width - 1, cell.Height - 1)
                        Dim text As String = cells(r)(c)
                        If text <> "" Then
                            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis
                            Select Case aligns(c)
                                Case ">"c : flags = flags Or TextFormatFlags.Right
                                Case "^"c : flags = flags Or TextFormatFlags.HorizontalCenter
                                Case "<"c : flags = flags Or TextFormatFlags.Left
                                Case Else : flags = flags Or If(IsNumeric(text) AndAlso Not isFixed, TextFormatFlags.Right, TextFormatFlags.Left)
                            End Select
                            TextRenderer.DrawText(g, text, Font, Rectangle.Inflate(cell, -2, 0), fore, flags)
                        End If
                        If Focused AndAlso r = mRow AndAlso c = mCol AndAlso Not isFixed Then
                            ControlPaint.DrawFocusRectangle(g, Rectangle.Inflate(cell, -1, -1))
                        End If
                    Next
                Next
            End Using
            g.ResetClip()
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            GridChanged()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            GridChanged()
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Private Sub EnsureVisible(ByVal r As Integer)
            If r < mFixedRows Then Exit Sub
            If r < mTopRow Then
                SetTopRow(r)
            ElseIf r >= mTopRow + VisibleScrollRows() Then
                SetTopRow(r - VisibleScrollRows() + 1)
            End If
        End Sub

        ''' <summary>Scrolls so that the cursor cell is on screen.</summary>
        Private Sub EnsureCellVisible()
            EnsureVisible(mRow)
            If mCol < mFixedCols Then Exit Sub
            Dim fw As Integer = FixedWidth()
            Dim viewWidth As Integer = ViewSize().Width - fw
            Dim x As Integer = ColLeft(mCol) - fw + leftPixels ' the column's offset in the scrolled part
            Dim newLeft As Integer = leftPixels
            If x < leftPixels Then
                newLeft = x
            ElseIf x + ColPixels(mCol) > leftPixels + viewWidth Then
                newLeft = Math.Min(x, x + ColPixels(mCol) - viewWidth)
            End If
            If newLeft <> leftPixels Then
                leftPixels = newLeft
                UpdateScrollBars()
                Invalidate()
                RaiseEvent Scroll(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If e.Button <> MouseButtons.Left Then Exit Sub
            Dim r, c As Integer
            HitTest(e.X, e.Y, r, c)
            If r < 0 OrElse c < 0 Then Exit Sub
            If r < mFixedRows AndAlso c < mFixedCols Then Exit Sub
            If c < mFixedCols Then
                ' A fixed column cell selects its whole row.
                MoveCursor(r, Math.Min(mFixedCols, Cols - 1))
                mColSel = Cols - 1
            ElseIf r < mFixedRows Then
                ' A fixed row cell selects its whole column.
                If Rows <= mFixedRows Then Exit Sub
                MoveCursor(mFixedRows, c)
                mRowSel = Rows - 1
            ElseIf (ModifierKeys And Keys.Shift) = Keys.Shift Then
                mRowSel = r
                mColSel = c
                dragging = True
            Else
                MoveCursor(r, c)
                dragging = True
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not dragging OrElse e.Button <> MouseButtons.Left Then Exit Sub
            Dim view As Size = ViewSize()
            If e.Y >= view.Height Then
                SetTopRow(mTopRow + 1)
            ElseIf e.Y < mFixedRows * RowHeight Then
                SetTopRow(mTopRow - 1)
            End If
            Dim r, c As Integer
            HitTest(Math.Max(0, Math.Min(e.X, view.Width - 1)), Math.Max(mFixedRows * RowHeight, Math.Min(e.Y, view.Height - 1)), r, c)
            If r >= mFixedRows AndAlso (r <> mRowSel) Then
                mRowSel = r
                Invalidate()
            End If
            If c >= mFixedCols AndAlso c <> mColSel Then
                mColSel = c
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            dragging = False
            Dim button As Short = 0
            If (e.Button And MouseButtons.Left) <> 0 Then button = button Or 1S
            If (e.Button And MouseButtons.Right) <> 0 Then button = button Or 2S
            If (e.Button And MouseButtons.Middle) <> 0 Then button = button Or 4S
            RaiseEvent MouseUpEvent(Me, New DMSHFlexGridEvents_MouseUpEvent(button, 0, e.X, e.Y))
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            SetTopRow(mTopRow - Math.Sign(e.Delta) * 3)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Rows <= mFixedRows OrElse Cols <= mFixedCols Then Exit Sub
            Dim r As Integer = If(e.Shift, mRowSel, mRow), c As Integer = If(e.Shift, mColSel, mCol)
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.PageUp : r -= VisibleScrollRows()
                Case Keys.PageDown : r += VisibleScrollRows()
                Case Keys.Home : c = mFixedCols
                Case Keys.End : c = Cols - 1
                Case Else : Exit Sub
            End Select
            r = Math.Max(mFixedRows, Math.Min(r, Rows - 1))
            c = Math.Max(mFixedCols, Math.Min(c, Cols - 1))
            If e.Shift Then
                mRowSel = r
                mColSel = c
                Invalidate()
            Else
                MoveCursor(r, c)
            End If
            EnsureVisible(r)
            e.Handled = True
        End Sub

    End Class

End Namespace
