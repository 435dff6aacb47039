''' <summary>
''' Exercises Grid1 on Form1's second tab through the Harness: each test opens the test workbook,
''' switches TabControl1 to index 1 and selects cells by replaying a mouse drag. Assertions then
''' read the form's labels, the clipboard, grid cells after a context-menu item, or the newly
''' printed PDF.
''' </summary>
Public Class GridTests
    ''' <summary>Drags the mouse over Grid1 from one cell to another, as a user selects a block.</summary>
    Private Shared Sub DragSelect(g As Object, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
        ' Each row is taken as the font height plus 6 pixels tall, and each point sits 3 pixels
        ' inside its cell, so row 2 is hit at y = 2 * rh + 3.
        Dim rh As Integer = g.Font.Height + 6
        Dim x = Function(c As Integer) Enumerable.Range(0, c).Sum(Function(i) CInt(g.Column(i).Width)) + 3
        Harness.Mouse(g, "OnMouseDown", MouseButtons.Left, x(col1), row1 * rh + 3)
        Harness.Mouse(g, "OnMouseMove", MouseButtons.Left, x(col2), row2 * rh + 3)
        Harness.Mouse(g, "OnMouseUp", MouseButtons.Left, x(col2), row2 * rh + 3)
    End Sub

    <Fact>
    Public Sub SelectingRowsSetsThePrintRangeAndSumsTheCells()
        Using h As New Harness()
            h.OpenData()
            h("TabControl1").SelectedIndex = 1
            ' This selects column 4 of rows 2 to 4, three cells that are expected to total 255.
            DragSelect(h("Grid1"), 2, 4, 4, 4)
            Assert.Equal("2", h("frtex").Text)
            Assert.Equal("4", h("lrtex").Text)
            Assert.Equal("共[3]行", h("TSLabrow").Text)
            Assert.Equal("合计：255", h("sylLabe").Text)
            h("Cheprall").Checked = True
            Assert.Equal("10", h("lrtex").Text)
        End Using
    End Sub

    <Fact>
    Public Sub CopiedCellsPasteIntoAnotherPlace()
        Using h As New Harness()
            h.OpenData()
            h("TabControl1").SelectedIndex = 1
            Dim g = h("Grid1")
            DragSelect(g, 2, 2, 3, 2)
            h("CtMenuItem").PerformClick()
            Assert.Equal("张三" & vbCrLf & "李四", Clipboard.GetText().TrimEnd())
            ' A one-cell selection at row 9 sets the paste target, and the two copied lines fill
            ' rows 9 and 10.
            DragSelect(g, 9, 2, 9, 2)
            h("PtMenuItem").PerformClick()
            Assert.Equal("张三", g.Cell(9, 2).Text)
            Assert.Equal("李四", g.Cell(10, 2).Text)
            h("TtMenuItem").PerformClick()
            Assert.Equal("", g.Cell(9, 2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub PrintOnTheDataTabPrintsTheTable()
        Using h As New Harness()
            h.OpenData()
            h("TabControl1").SelectedIndex = 1
            Dim before = Harness.Pdfs()
            h("PrMenuItem").PerformClick()
            Dim text = Harness.PrintedText(before)
            Assert.Contains("钱一", text)
            ' The PDF must keep the grid's row order.
            Assert.True(text.IndexOf("张三") < text.IndexOf("钱一"))
        End Using
    End Sub
End Class
