' Stand-in for the FlexCell grid control, which can't be had here: a small self-drawn grid over
' a bound DataTable. Row 0 is the fixed header row (column letters A, B, C...), column 0 the
' row-number column, so Cell(1, 1) is the table's first row and first column.
Imports System.Drawing.Printing

Namespace FlexCell

    Public Enum AlignmentEnum
        LeftTop
        LeftCenter
        LeftBottom
        CenterTop
        CenterCenter
        CenterBottom
        RightTop
        RightCenter
        RightBottom
    End Enum

    Public Class Grid
        Inherits UserControl

        Private table As DataTable
        Private columns As New List(Of Column)
        Friend Colors As New Dictionary(Of Point, Color)  ' (col, row) -> text colour
        Friend AnchorCell As New Point(1, 1)                ' (col, row) where the selection began
        Friend EndCell As New Point(1, 1)                   ' (col, row) where it ends
        Private dragging As Boolean
        Private pageSettings As New PageSettings()
        Private printRow As Integer

        Public Property CheckedImage As Bitmap
        Public Property UncheckedImage As Bitmap
        Public Property DisplayRowNumber As Boolean = True
        Public Property GridColor As Color = Color.Silver
        Public Property NullText As String = ""
        Public ReadOnly Property Selection As Selection

        Public Sub New()
            Selection = New Selection(Me)
            DoubleBuffered = True
            AutoScroll = True
            BackColor = Color.White
            SetDataBinding(Nothing)
        End Sub

        Public Shadows Property DefaultFont As Font
            Get
                Return Font
            End Get
            Set(ByVal value As Font)
                Font = value
            End Set
        End Property

        Public ReadOnly Property Rows As Integer
            Get
                Return If(table Is Nothing, 0, table.Rows.Count) + 1
            End Get
        End Property

        Public ReadOnly Property Cols As Integer
            Get
                Return If(table Is Nothing, 0, table.Columns.Count) + 1
            End Get
        End Property

        Public Sub SetDataBinding(ByVal dataSource As DataTable)
            table = dataSource
            Colors.Clear()
            columns.Clear()
            For i As Integer = 0 To Cols - 1
                columns.Add(New Column(Me, If(i = 0, 40, 80)))
            Next
            AnchorCell = New Point(1, 1)
            EndCell = AnchorCell
            Relayout()
        End Sub

        Public Function Cell(ByVal row As Integer, ByVal col As Integer) As Cell
            Return New Cell(Me, row, col)
        End Function

        Public Function Column(ByVal i As Integer) As Column
            Return columns(i)
        End Function

        Public ReadOnly Property ActiveCell As Cell
            Get
                Return New Cell(Me, AnchorCell.Y, AnchorCell.X)
            End Get
        End Property

        Friend Function GetText(ByVal row As Integer, ByVal col As Integer) As String
            If row < 0 OrElse col < 0 OrElse row >= Rows OrElse col >= Cols Then Return ""
            If row = 0 Then Return If(col = 0, "", ColumnLetters(col))
            If col = 0 Then Return "" ' the row-number column holds no cell text
            Dim v As Object = table.Rows(row - 1)(col - 1)
            If IsDBNull(v) Then Return NullText
            Return CStr(v)
        End Function

        ' What a cell shows: its text, or in column 0 the row number.
        Private Function Shown(ByVal row As Integer, ByVal col As Integer) As String
            Return If(col = 0 AndAlso row > 0 AndAlso DisplayRowNumber, CStr(row), GetText(row, col))
        End Function

        Friend Sub SetText(ByVal row As Integer, ByVal col As Integer, ByVal value As String)
            If row < 1 OrElse col < 1 OrElse row >= Rows OrElse col >= Cols Then Return
            Try
                table.Rows(row - 1)(col - 1) = If(String.IsNullOrEmpty(value), CObj(DBNull.Value), value)
            Catch ex As ArgumentException ' text the column's type refuses leaves the cell as it was
            End Try
            Invalidate()
        End Sub

        Private Shared Function ColumnLetters(ByVal col As Integer) As String
            Dim s As String = ""
            While col > 0
                s = ChrW(AscW("A"c) + (col - 1) Mod 26) & s
                col = (col - 1) \ 26
            End While
            Return s
        End Function

        ' ---- layout and drawing ----

        Private ReadOnly Property RowHeight As Integer
            Get
                Return Font.Height + 6
            End Get
        End Property

        Private Function ColLeft(ByVal col As Integer) As Integer
            Dim x As Integer = 0
            For i As Integer = 0 To col - 1
                x += columns(i).Width
            Next
            Return x
        End Function

        Friend Sub Relayout()
            AutoScrollMinSize = New Size(ColLeft(columns.Count), Rows * RowHeight)
            Invalidate()
        End Sub

        ' Where a cell is on screen: the header row and row-number column stay put when scrolling.
        Private Function CellRect(ByVal row As Integer, ByVal col As Integer) As Rectangle
            Dim x As Integer = ColLeft(col) + If(col = 0, 0, AutoScrollPosition.X)
            Dim y As Integer = row * RowHeight + If(row = 0, 0, AutoScrollPosition.Y)
            Return New Rectangle(x, y, columns(col).Width, RowHeight)
        End Function

        Private Function HitCell(ByVal p As Point) As Point
            Dim col As Integer = 0
            If p.X >= columns(0).Width Then
                col = Cols - 1
                For c As Integer = 1 To Cols - 1
                    If p.X < CellRect(0, c).Right Then col = c : Exit For
                Next
            End If
            Dim row As Integer = 0
            If p.Y >= RowHeight Then row = Math.Min(Rows - 1, Math.Max(1, (p.Y - AutoScrollPosition.Y) \ RowHeight))
            Return New Point(col, row)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim rh As Integer = RowHeight
            Dim first As Integer = Math.Max(1, -AutoScrollPosition.Y \ rh)
            Dim last As Integer = Math.Min(Rows - 1, (ClientSize.Height - AutoScrollPosition.Y) \ rh + 1)
            ' Data cells first, then the row-number column and header row over them.
            For r As Integer = first To last
                For c As Integer = 1 To Cols - 1
                    DrawCell(g, r, c)
                Next
                DrawCell(g, r, 0)
            Next
            For c As Integer = 0 To Cols - 1
                DrawCell(g, 0, c)
            Next
            MyBase.OnPaint(e)
        End Sub

        Private Sub DrawCell(ByVal g As Graphics, ByVal r As Integer, ByVal c As Integer)
            Dim rect As Rectangle = CellRect(r, c)
            If rect.Right < 0 OrElse rect.Left > ClientSize.Width Then Return
            Dim back As Color = Color.White
            If r = 0 OrElse c = 0 Then
                back = SystemColors.Control
            ElseIf Selection.Contains(r, c) Then
                back = Color.FromArgb(190, 215, 255)
            End If
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rect)
            End Using
            Using p As New Pen(GridColor)
                g.DrawRectangle(p, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
            End Using
            Dim align As AlignmentEnum = If(r = 0 OrElse c = 0, AlignmentEnum.CenterCenter, columns(c).Alignment)
            Dim fore As Color = New Cell(Me, r, c).ForeColor
            Using b As New SolidBrush(fore), sf As New StringFormat(StringFormatFlags.NoWrap)
                sf.Alignment = CType(align \ 3, StringAlignment)
                sf.LineAlignment = CType(align Mod 3, StringAlignment)
                sf.Trimming = StringTrimming.EllipsisCharacter
                rect.Inflate(-2, 0)
                g.DrawString(Shown(r, c), Font, b, rect, sf)
            End Using
        End Sub

        Protected Overrides Sub OnScroll(ByVal se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Invalidate()
        End Sub

        ' ---- selection by mouse: a click selects one cell, a drag a block; a header click the
        ' whole column, a row-number click the whole row ----

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            If e.Button = MouseButtons.Left AndAlso Rows > 1 AndAlso Cols > 1 Then
                Dim h As Point = HitCell(e.Location)
                If h.Y = 0 AndAlso h.X > 0 Then
                    AnchorCell = New Point(h.X, 1) : EndCell = New Point(h.X, Rows - 1)
                ElseIf h.X = 0 AndAlso h.Y > 0 Then
                    AnchorCell = New Point(1, h.Y) : EndCell = New Point(Cols - 1, h.Y)
                ElseIf h.X > 0 AndAlso h.Y > 0 Then
                    AnchorCell = h : EndCell = h : dragging = True
                End If
                Invalidate()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If dragging Then
                Dim h As Point = HitCell(e.Location)
                h = New Point(Math.Max(1, h.X), Math.Max(1, h.Y))
                If h <> EndCell Then EndCell = h : Invalidate()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            dragging = False
            MyBase.OnMouseUp(e)
        End Sub

        ' ---- printing: the grid's cells as a table, page after page ----

        Private Function MakeDocument() As PrintDocument
            Dim doc As New PrintDocument()
            doc.DefaultPageSettings = pageSettings
            AddHandler doc.BeginPrint, Sub() printRow = 1
            AddHandler doc.PrintPage, AddressOf PrintPage
            Return doc
        End Function

        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim m As Rectangle = e.MarginBounds
            Dim rh As Integer = RowHeight
            Dim y As Integer = m.Top
            Dim r As Integer = 0
            Do
                Dim x As Integer = m.Left
                For c As Integer = 0 To Cols - 1
                    Dim w As Integer = columns(c).Width
                    If x + w > m.Right Then Exit For
                    Dim rect As New Rectangle(x, y, w, rh)
                    e.Graphics.DrawRectangle(Pens.Black, rect)
                    Dim align As AlignmentEnum = If(r = 0 OrElse c = 0, AlignmentEnum.CenterCenter, columns(c).Alignment)
                    Using sf As New StringFormat(StringFormatFlags.NoWrap)
                        sf.Alignment = CType(align \ 3, StringAlignment)
                        sf.LineAlignment = CType(align Mod 3, StringAlignment)
                        ' Mono draws printer text 100/72 too far and too big: scale it back, unclipped.
                        Dim st = e.Graphics.Save()
                        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not CType(sender, PrintDocument).PrintController.IsPreview Then
                            e.Graphics.ScaleTransform(0.72F, 0.72F)
                            sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoClip
                        End If
                        e.Graphics.DrawString(Shown(r, c), Font, Brushes.Black, rect, sf)
                        e.Graphics.Restore(st)
                    End Using
                    x += w
                Next
                y += rh
                r = If(r = 0, printRow, r + 1)
            Loop While r < Rows AndAlso y + rh <= m.Bottom
            printRow = r
            e.HasMorePages = r < Rows
        End Sub

        Public Sub Print()
            MakeDocument().Print()
        End Sub

        Public Sub PrintPreview()
            Using d As New PrintPreviewDialog()
                d.Document = MakeDocument()
                d.ShowDialog()
            End Using
        End Sub

        Public Sub ShowPageSetupDialog()
            Using d As New PageSetupDialog()
                d.PageSettings = pageSettings
                d.ShowDialog()
            End Using
        End Sub
    End Class

    Public Class Cell
        Private ReadOnly grid As Grid
        Public ReadOnly Property Row As Integer
        Friend ReadOnly Col As Integer

        Friend Sub New(ByVal grid As Grid, ByVal row As Integer, ByVal col As Integer)
            Me.grid = grid : Me.Row = row : Me.Col = col
        End Sub

        Public Property Text As String
            Get
                Return grid.GetText(Row, Col)
            End Get
            Set(ByVal value As String)
                grid.SetText(Row, Col, value)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Dim c As Color
                Return If(grid.Colors.TryGetValue(New Point(Col, Row), c), c, Color.Black)
            End Get
            Set(ByVal value As Color)
                grid.Colors(New Point(Col, Row)) = value
                grid.Invalidate()
            End Set
        End Property

        ' The cell's number, 0 when its text is not a number.
        Public ReadOnly Property SingleValue As Single
            Get
                Dim v As Single
                Single.TryParse(Text, v)
                Return v
            End Get
        End Property
    End Class

    Public Class Column
        Private ReadOnly grid As Grid
        Private w As Integer
        Private a As AlignmentEnum = AlignmentEnum.LeftCenter

        Friend Sub New(ByVal grid As Grid, ByVal width As Integer)
            Me.grid = grid : w = width
        End Sub

        Public Property Width As Integer
            Get
                Return w
            End Get
            Set(ByVal value As Integer)
                w = value
                grid.Relayout()
            End Set
        End Property

        Public Property Alignment As AlignmentEnum
            Get
                Return a
            End Get
            Set(ByVal value As AlignmentEnum)
                a = value
                grid.Invalidate()
            End Set
        End Property
    End Class

    Public Class Selection
        Private ReadOnly grid As Grid

        Friend Sub New(ByVal grid As Grid)
            Me.grid = grid
        End Sub

        Public ReadOnly Property FirstRow As Integer
            Get
                Return Math.Min(grid.AnchorCell.Y, grid.EndCell.Y)
            End Get
        End Property

        Public ReadOnly Property LastRow As Integer
            Get
                Return Math.Max(grid.AnchorCell.Y, grid.EndCell.Y)
            End Get
        End Property

        Public ReadOnly Property FirstCol As Integer
            Get
                Return Math.Min(grid.AnchorCell.X, grid.EndCell.X)
            End Get
        End Property

        Public ReadOnly Property LastCol As Integer
            Get
                Return Math.Max(grid.AnchorCell.X, grid.EndCell.X)
            End Get
        End Property

        Friend Function Contains(ByVal row As Integer, ByVal col As Integer) As Boolean
            Return row >= FirstRow AndAlso row <= LastRow AndAlso col >= FirstCol AndAlso col <= LastCol
        End Function

        ' The block as text: cells split by tabs, rows by line breaks.
        Public Sub CopyData()
            Dim lines As New List(Of String)
            For r As Integer = FirstRow To LastRow
                Dim cells As New List(Of String)
                For c As Integer = FirstCol To LastCol
                    cells.Add(grid.GetText(r, c))
                Next
                lines.Add(String.Join(vbTab, cells))
            Next
            Clipboard.SetText(String.Join(vbCrLf, lines) & vbCrLf)
        End Sub

        Public Sub CutData()
            CopyData()
            For r As Integer = FirstRow To LastRow
                For c As Integer = FirstCol To LastCol
                    grid.SetText(r, c, "")
                Next
            Next
        End Sub

        ' Tab-separated text from the clipboard, written from the selection's top-left cell.
        Public Sub PasteData()
            Dim text As String = Clipboard.GetText().Replace(vbCrLf, vbLf).TrimEnd(ControlChars.Lf)
            If text = "" Then Return
            Dim lines As String() = text.Split(ControlChars.Lf)
            For i As Integer = 0 To lines.Length - 1
                Dim cells As String() = lines(i).Split(ControlChars.Tab)
                For j As Integer = 0 To cells.Length - 1
                    grid.SetText(FirstRow + i, FirstCol + j, cells(j))
                Next
            Next
        End Sub
    End Class

End Namespace
