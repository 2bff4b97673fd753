' Replaces the MSFlexGrid ActiveX control (MSFLXGRD.OCX) as the VB upgrade wrapped it,
' AxMSFlexGridLib.AxMSFlexGrid, and its event-argument types: a grid control that holds its
' cells, paints them and raises the events the forms handle. Only the members the program uses.
' Sizes (ColWidth, RowHeight, mouse X/Y) are in twips as in the OCX.
Imports System.ComponentModel

Namespace AxMSFlexGridLib

    Public Class DMSFlexGridEvents_MouseDownEvent
        Public button As Short
        Public shift As Short
        Public x As Single
        Public y As Single
        Public Sub New(ByVal button As Short, ByVal shift As Short, ByVal x As Single, ByVal y As Single)
            Me.button = button : Me.shift = shift : Me.x = x : Me.y = y
        End Sub
    End Class

    Public Class DMSFlexGridEvents_KeyPressEvent
        Public keyAscii As Short
        Public Sub New(ByVal keyAscii As Short)
            Me.keyAscii = keyAscii
        End Sub
    End Class

    Public Delegate Sub DMSFlexGridEvents_MouseDownEventHandler(ByVal sender As Object, ByVal e As DMSFlexGridEvents_MouseDownEvent)
    Public Delegate Sub DMSFlexGridEvents_KeyPressEventHandler(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyPressEvent)

    Public Class AxMSFlexGrid
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' A fixed 15 twips per pixel holds only at 96 DPI. The OCX converts twips with the
        ''' screen's actual resolution, so ColWidth, RowHeight and the mouse X and Y here differ
        ''' from it on other settings.
        ''' </summary>
        Private Const TwipsPerPixel As Integer = 15
        Private Const DefaultColWidth As Integer = 64

        Private Class Cell
            Public Text As String = ""
            Public BackColor As Color = Color.Empty
        End Class

        Private ReadOnly cells As New List(Of List(Of Cell))
        Private ReadOnly widths As New List(Of Integer)
        Private ReadOnly aligns As New List(Of Short)
        Private nCols As Integer
        Private curRow, curCol As Integer
        Private firstRow, firstCol As Integer
        Private nFixedRows As Integer = 1
        Private nFixedCols As Integer = 1
        Private mRow, mCol As Integer
        Private drawOn As Boolean = True
        Private initializing As Boolean
        Private format As String = ""
        Private state As AxHost.State
        Private ReadOnly vScroll As New VScrollBar
        Private ReadOnly hScroll As New HScrollBar

        Public Event ClickEvent As EventHandler
        Public Event DblClick As EventHandler
        Public Event RowColChange As EventHandler
        Public Event EnterCell As EventHandler
        Public Event KeyPressEvent As DMSFlexGridEvents_KeyPressEventHandler
        Public Event MouseDownEvent As DMSFlexGridEvents_MouseDownEventHandler

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            vScroll.Dock = DockStyle.Right : vScroll.Visible = False
            hScroll.Dock = DockStyle.Bottom : hScroll.Visible = False
            AddHandler vScroll.ValueChanged, Sub() SetTop(vScroll.Value)
            AddHandler hScroll.ValueChanged, Sub() SetLeft(hScroll.Value)
            Controls.Add(vScroll) : Controls.Add(hScroll)
            Size = New Size(200, 120)
            Rows = 2
            Cols = 2
        End Sub

        ' The designers set the OCX's saved properties here; the grid starts from the OCX defaults.
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State
            Get
                Return state
            End Get
            Set(ByVal value As AxHost.State)
                state = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
            Changed()
        End Sub

        Public Property Rows As Integer
            Get
                Return cells.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentException("Invalid Row value")
                Do While cells.Count > value : cells.RemoveAt(cells.Count - 1) : Loop
                Do While cells.Count < value : cells.Add(NewRow()) : Loop
                If nFixedRows > value Then nFixedRows = value
                If curRow > value - 1 Then curRow = Math.Max(0, value - 1)
                If firstRow > value - 1 OrElse firstRow < nFixedRows Then firstRow = Math.Max(nFixedRows, Math.Min(firstRow, value - 1))
                Changed()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return nCols
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentException("Invalid Col value")
                nCols = value
                For Each r In cells
                    Do While r.Count > value : r.RemoveAt(r.Count - 1) : Loop
                    Do While r.Count < value : r.Add(New Cell) : Loop
                Next
                Do While widths.Count > value : widths.RemoveAt(widths.Count - 1) : aligns.RemoveAt(aligns.Count - 1) : Loop
                Do While widths.Count < value : widths.Add(DefaultColWidth) : aligns.Add(9) : Loop
                If nFixedCols > value Then nFixedCols = value
                If curCol > value - 1 Then curCol = Math.Max(0, value - 1)
                If firstCol > value - 1 OrElse firstCol < nFixedCols Then firstCol = Math.Max(nFixedCols, Math.Min(firstCol, value - 1))
                Changed()
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return nFixedRows
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value > Rows Then Throw New ArgumentException("Invalid FixedRows value")
                nFixedRows = value
                If firstRow < value Then firstRow = value
                Changed()
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return nFixedCols
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value > Cols Then Throw New ArgumentException("Invalid FixedCols value")
                nFixedCols = value
                If firstCol < value Then firstCol = value
                Changed()
            End Set
        End Property

        ' The current cell's row; setting it raises RowColChange when it moves.
        Public Property Row As Integer
            Get
                Return curRow
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Rows Then Throw New ArgumentException("Invalid Row value")
                MoveTo(value, curCol)
            End Set
        End Property

        ' The current cell's column. The column count that the designers kept in OcxState is not
        ' to be had, so a column past the last one widens the grid to it.
        Public Property Col As Integer
            Get
                Return curCol
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentException("Invalid Col value")
                ' The OCX rejects a column past the last one with its invalid-column error instead
                ' of adding columns. Here Cols grows to value + 1; for example, Col = 5 on a
                ' 2-column grid leaves 6 columns.
                If value >= Cols Then Cols = value + 1
                MoveTo(curRow, value)
            End Set
        End Property

        ' Text of the current cell.
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Overrides Property Text As String
            Get
                If cells Is Nothing OrElse curRow >= cells.Count OrElse curCol >= nCols Then Return ""
                Return cells(curRow)(curCol).Text
            End Get
            Set(ByVal value As String)
                If cells Is Nothing OrElse curRow >= cells.Count OrElse curCol >= nCols Then Exit Property
                cells(curRow)(curCol).Text = If(value, "")
                Repaint()
            End Set
        End Property

        Public Property TextMatrix(ByVal Row As Integer, ByVal Col As Integer) As String
            Get
                ' An index outside the grid throws the list's ArgumentOutOfRangeException here,
                ' not the OCX's own subscript error.
                Return cells(Row)(Col).Text
            End Get
            Set(ByVal value As String)
                cells(Row)(Col).Text = If(value, "")
                Repaint()
            End Set
        End Property

        ' Back colour of the current cell, as an OLE colour like the OCX's (Color.Red and
        ' FromOle(&HFF) read back alike); an uncoloured cell reports the grid's colour.
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CellBackColor As Color
            Get
                If curRow >= Rows OrElse curCol >= Cols Then Return BackColor
                Dim c = cells(curRow)(curCol).BackColor
                Return ColorTranslator.FromOle(ColorTranslator.ToOle(If(c.IsEmpty, DefaultBack(curRow, curCol), c)))
            End Get
            Set(ByVal value As Color)
                If curRow >= Rows OrElse curCol >= Cols Then Exit Property
                cells(curRow)(curCol).BackColor = value
                Repaint()
            End Set
        End Property

        Public Property ColWidth(ByVal index As Integer) As Integer
            Get
                Return widths(index) * TwipsPerPixel
            End Get
            Set(ByVal value As Integer)
                widths(index) = If(value < 0, DefaultColWidth, value \ TwipsPerPixel)
                Changed()
            End Set
        End Property

        Public ReadOnly Property RowHeight(ByVal index As Integer) As Integer
            Get
                ' Every row has the one height taken from the font, and the index is ignored. In
                ' the OCX, RowHeight can be set for each row, and rows can differ.
                Return RowPixels() * TwipsPerPixel
            End Get
        End Property

        ' 0-2 left, 3-5 centre, 6-8 right, 9 general (numbers right, text left), as in the OCX.
        Public Property ColAlignment(ByVal index As Integer) As Short
            Get
                Return aligns(index)
            End Get
            Set(ByVal value As Short)
                aligns(index) = value
                Changed()
            End Set
        End Property

        ' First scrollable row shown under the fixed rows.
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property TopRow As Integer
            Get
                Return firstRow
            End Get
            Set(ByVal value As Integer)
                SetTop(value)
            End Set
        End Property

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property LeftCol As Integer
            Get
                Return firstCol
            End Get
            Set(ByVal value As Integer)
                SetLeft(value)
            End Set
        End Property

        Public ReadOnly Property MouseRow As Integer
            Get
                Return mRow
            End Get
        End Property

        Public ReadOnly Property MouseCol As Integer
            Get
                Return mCol
            End Get
        End Property

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Redraw As Boolean
            Get
                Return drawOn
            End Get
            Set(ByVal value As Boolean)
                drawOn = value
                Changed()
            End Set
        End Property

        ' "a|^b|>c;r1|r2": column headers of row 0 (with <, ^, > alignment) and row headers of
        ' column 0; sets the column (and row) count and fits the widths to the headers.
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property FormatString As String
            Get
                Return format
            End Get
            Set(ByVal value As String)
                format = If(value, "")
                Dim parts = format.Split(";"c)
                Dim heads = parts(0).Split("|"c)
                If parts(0).Length > 0 Then
                    Cols = heads.Length
                    If Rows < 1 Then Rows = 1
                    Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
                        For i = 0 To heads.Length - 1
                            Dim h = heads(i)
                            aligns(i) = 9
                            If h.StartsWith("<") Then aligns(i) = 1 : h = h.Substring(1)
                            If h.StartsWith("^") Then aligns(i) = 4 : h = h.Substring(1)
                            If h.StartsWith(">") Then aligns(i) = 7 : h = h.Substring(1)
                            cells(0)(i).Text = h
                            widths(i) = CInt(g.MeasureString(h, Font).Width) + 8
                        Next
                    End Using
                End If
                If parts.Length > 1 AndAlso parts(1).Length > 0 Then
                    Dim rh = parts(1).Split("|"c)
                    Rows = rh.Length
                    If Cols < 1 Then Cols = 1
                    For i = 0 To rh.Length - 1
                        If i > 0 OrElse parts(0).Length = 0 Then cells(i)(0).Text = rh(i)
                    Next
                End If
                Changed()
            End Set
        End Property

        ' The whole grid, every row and column, as a picture.
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property Picture As Image
            Get
                Dim w = Math.Max(1, widths.Sum() + 1)
                Dim h = Math.Max(1, Rows * RowPixels() + 1)
                Dim bmp As New Bitmap(w, h)
                Using g = Graphics.FromImage(bmp)
                    g.Clear(BackColor)
                    DrawCells(g, Enumerable.Range(0, Rows).ToList(), Enumerable.Range(0, Cols).ToList(), False)
                End Using
                Return bmp
            End Get
        End Property

        ' Clears the text and colours of every cell; the rows and columns stay.
        Public Sub Clear()
            For Each r In cells
                For Each c In r
                    c.Text = "" : c.BackColor = Color.Empty
                Next
            Next
            Changed()
        End Sub

        Private Function NewRow() As List(Of Cell)
            Dim r As New List(Of Cell)(nCols)
            For i = 1 To nCols : r.Add(New Cell) : Next
            Return r
        End Function

        Private Function RowPixels() As Integer
            Return Font.Height + 4
        End Function

        Private Function DefaultBack(ByVal r As Integer, ByVal c As Integer) As Color
            Return If(r < nFixedRows OrElse c < nFixedCols, SystemColors.Control, BackColor)
        End Function

        Private Sub MoveTo(ByVal r As Integer, ByVal c As Integer)
            If r = curRow AndAlso c = curCol Then Exit Sub
            curRow = r : curCol = c
            Repaint()
            RaiseEvent RowColChange(Me, EventArgs.Empty)
            RaiseEvent EnterCell(Me, EventArgs.Empty)
        End Sub

        Private Sub SetTop(ByVal value As Integer)
            Dim v = Math.Max(nFixedRows, Math.Min(value, Rows - 1))
            If v = firstRow Then Exit Sub
            firstRow = v
            Changed()
        End Sub

        Private Sub SetLeft(ByVal value As Integer)
            Dim v = Math.Max(nFixedCols, Math.Min(value, Cols - 1))
            If v = firstCol Then Exit Sub
            firstCol = v
            Changed()
        End Sub

        Private Function VisibleRows() As List(Of Integer)
            Dim l As New List(Of Integer)
            For r = 0 To nFixedRows - 1 : l.Add(r) : Next
            Dim y = nFixedRows * RowPixels()
            For r = Math.Max(firstRow, nFixedRows) To Rows - 1
                If y > ClientSize.Height Then Exit For
                l.Add(r) : y += RowPixels()
            Next
            Return l
        End Function

        Private Function VisibleCols() As List(Of Integer)
            Dim l As New List(Of Integer)
            Dim x = 0
            For c = 0 To nFixedCols - 1 : l.Add(c) : x += widths(c) : Next
            For c = Math.Max(firstCol, nFixedCols) To Cols - 1
                If x > ClientSize.Width Then Exit For
                l.Add(c) : x += widths(c)
            Next
            Return l
        End Function

        ' Repaints and sets the scroll bars after any change, unless Redraw is off.
        Private Sub Changed()
            If initializing OrElse Not drawOn OrElse Not IsHandleCreated Then Exit Sub
            Dim rh = RowPixels()
            Dim scrollRows = Rows - nFixedRows
            Dim fitRows = Math.Max(1, (ClientSize.Height - nFixedRows * rh) \ rh)
            vScroll.Visible = scrollRows > fitRows
            If vScroll.Visible Then
                vScroll.Minimum = nFixedRows : vScroll.Maximum = Rows - 1
                vScroll.LargeChange = fitRows : vScroll.SmallChange = 1
                vScroll.Value = Math.Max(nFixedRows, Math.Min(firstRow, Rows - 1))
            End If
            Dim total = widths.Sum()
            hScroll.Visible = total > ClientSize.Width AndAlso Cols > nFixedCols
            If hScroll.Visible Then
                hScroll.Minimum = nFixedCols : hScroll.Maximum = Cols - 1
                hScroll.LargeChange = 1 : hScroll.SmallChange = 1
                hScroll.Value = Math.Max(nFixedCols, Math.Min(firstCol, Cols - 1))
            End If
            Invalidate()
        End Sub

        Private Sub Repaint()
            If Not initializing AndAlso drawOn AndAlso IsHandleCreated Then Invalidate()
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            Changed()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If Not drawOn Then Exit Sub
            e.Graphics.Clear(SystemColors.AppWorkspace)
            DrawCells(e.Graphics, VisibleRows(), VisibleCols(), True)
            MyBase.OnPaint(e)
        End Sub

        Private Sub DrawCells(ByVal g As Graphics, ByVal rowList As List(Of Integer), ByVal colList As List(Of Integer), ByVal showCurrent As Boolean)
            Dim rh = RowPixels()
            Dim y = 0
            Using fmt As New StringFormat(StringFormatFlags.NoWrap), linePen As New Pen(Color.Silver), fixedPen As New Pen(SystemColors.ControlDark)
                fmt.LineAlignment = StringAlignment.Center
                fmt.Trimming = StringTrimming.EllipsisCharacter
                For Each r In rowList
                    Dim x = 0
                    For Each c In colList
                        Dim rect As New Rectangle(x, y, widths(c), rh)
                        Dim cell = cells(r)(c)
                        Using b As New SolidBrush(If(cell.BackColor.IsEmpty, DefaultBack(r, c), cell.BackColor))
                            g.FillRectangle(b, rect)
                        End Using
                        Dim a = aligns(c)
                        If a = 9 Then
                            fmt.Alignment = If(IsNumeric(cell.Text) AndAlso r >= nFixedRows, StringAlignment.Far, StringAlignment.Near)
                        Else
                            ' Only the horizontal part of the setting is used: 0-2 give Near, 3-5
                            ' Center and 6-8 Far, and every text is centred vertically. The OCX
                            ' also places the text at the top, centre or bottom, by its place
                            ' within each group of three.
                            fmt.Alignment = CType(a \ 3, StringAlignment)
                        End If
                        If cell.Text.Length > 0 Then
                            Using tb As New SolidBrush(ForeColor)
                                g.DrawString(cell.Text, Font, tb, New RectangleF(x + 2, y, widths(c) - 4, rh), fmt)
                            End Using
                        End If
                        g.DrawRectangle(If(r < nFixedRows OrElse c < nFixedCols, fixedPen, linePen), rect)
                        If showCurrent AndAlso r = curRow AndAlso c = curCol AndAlso r >= nFixedRows AndAlso c >= nFixedCols Then
                            ControlPaint.DrawFocusRectangle(g, Rectangle.Inflate(rect, -1, -1))
                        End If
                        x += widths(c)
                    Next
                    y += rh
                Next
            End Using
        End Sub

        ' Row and column under a point of the client area, -1 outside the cells.
        Private Sub HitTest(ByVal p As Point, ByRef r As Integer, ByRef c As Integer)
            r = -1 : c = -1
            Dim y = 0
            For Each i In VisibleRows()
                If p.Y >= y AndAlso p.Y < y + RowPixels() Then r = i : Exit For
                y += RowPixels()
            Next
            Dim x = 0
            For Each i In VisibleCols()
                If p.X >= x AndAlso p.X < x + widths(i) Then c = i : Exit For
                x += widths(i)
            Next
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            HitTest(e.Location, mRow, mCol)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            HitTest(e.Location, mRow, mCol)
            If CanFocus Then Focus()
            Dim btn As Short = 0
            If e.Button = MouseButtons.Left Then btn = 1
            If e.Button = MouseButtons.Right Then btn = 2
            If e.Button = MouseButtons.Middle Then btn = 4
            Dim sh As Short = 0
            If (ModifierKeys And Keys.Shift) = Keys.Shift Then sh = sh Or 1S
            If (ModifierKeys And Keys.Control) = Keys.Control Then sh = sh Or 2S
            If (ModifierKeys And Keys.Alt) = Keys.Alt Then sh = sh Or 4S
            If btn = 1 AndAlso mRow >= nFixedRows AndAlso mCol >= nFixedCols Then MoveTo(mRow, mCol)
            MyBase.OnMouseDown(e)
            RaiseEvent MouseDownEvent(Me, New DMSFlexGridEvents_MouseDownEvent(btn, sh, e.X * TwipsPerPixel, e.Y * TwipsPerPixel))
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            SetTop(firstRow - Math.Sign(e.Delta) * 3)
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent ClickEvent(Me, e)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, e)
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
            Dim r = curRow, c = curCol
            Dim page = Math.Max(1, VisibleRows().Count - nFixedRows - 1)
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.PageUp : r -= page
                Case Keys.PageDown : r += page
                Case Keys.Home : c = nFixedCols
                Case Keys.End : c = Cols - 1
                Case Else : Exit Sub
            End Select
            r = Math.Max(nFixedRows, Math.Min(r, Rows - 1))
            c = Math.Max(nFixedCols, Math.Min(c, Cols - 1))
            If r < 0 OrElse c < 0 Then Exit Sub
            If r < firstRow Then SetTop(r)
            If r >= firstRow + page Then SetTop(r - page + 1)
            If c < firstCol Then SetLeft(c)
            MoveTo(r, c)
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim args As New DMSFlexGridEvents_KeyPressEvent(CShort(AscW(e.KeyChar)))
            RaiseEvent KeyPressEvent(Me, args)
            If args.keyAscii = 0 Then e.Handled = True
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Changed()
        End Sub
    End Class
End Namespace
