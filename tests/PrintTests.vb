Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

Public Class PrintTests
    ''' <summary>A card of a fixed text, a fill text of 姓名 and a barcode of 编号, 2 x 2 a page, rows 2 to 6.</summary>
    Private Shared Sub DesignCards(h As Harness)
        h.OpenData()
        h("NUhcot").Value = 2 : h("NUscot").Value = 2
        h.SetPage()
        h.AddObject("Butgt", 10, 10, 150, 30)
        h.AddObject("Butbt", 10, 50, 150, 30)
        ' Each Bind applies to the object AddObject has just selected, so it must follow that
        ' object's AddObject.
        h.Bind(2)
        h.AddObject("Butts", 10, 90, 200, 60)
        h.Bind(1)
        h("comType").SelectedIndex = 1
        ' Rows 2 to 6 make five cards, and at four cards a page that is two pages, as the tests
        ' below expect.
        h("frtex").Text = "2" : h("lrtex").Text = "6"
        h("TabControl3").SelectedIndex = 1
        h("Chebt").Checked = True : h("Chebtpag").Checked = True
        h("Textbt").Text = "No."
        h("Combt").SelectedIndex = 1
    End Sub

    <Fact>
    Public Sub PreviewLaysOutOneCardARowAndPrintsNothing()
        Using h As New Harness()
            DesignCards(h)
            Dim before = Harness.Pdfs()
            ' Labbtsl previews the title: Textbt followed by the value of the column chosen in
            ' Combt.
            Assert.Equal("No.1001", h("Labbtsl").Text)
            h("Combt").SelectedIndex = 0 ' 空白: the title without a column
            Assert.Equal("No.", h("Labbtsl").Text)
            h("Combt").SelectedIndex = 1
            h("TButbrowe").PerformClick()
            Dim doc As PrintDocument = h("pDocument")
            Dim preview As New PreviewPrintController()
            doc.PrintController = preview
            ' PreviewPrintController draws the pages into images, so two preview pages are
            ' expected and no new PDF may appear even after 3 seconds.
            doc.Print()
            Assert.Equal(2, preview.GetPreviewPageInfo().Length)
            Threading.Thread.Sleep(3000)
            Assert.Equal(before, Harness.Pdfs())
            ' Preview must not raise the message box that TButprint shows in the next test.
            Assert.Empty(h.Shown.Where(Function(s) s.Contains("本页打印结束")))
        End Using
    End Sub

    <Fact>
    Public Sub PrintingWritesEachRowsCardToThePrinter()
        Using h As New Harness()
            DesignCards(h)
            Dim before = Harness.Pdfs()
            h("TButprint").PerformClick()
            Assert.Contains("本页打印结束", h.Shown)
            Dim text = Harness.PrintedText(before)
            Dim names = {"张三", "李四", "王五", "赵六", "孙七"}
            Dim at = names.Select(Function(n) text.IndexOf(n)).ToArray()
            Assert.All(at, Sub(p) Assert.True(p >= 0))
            ' The name from the row after 6 must be absent because the range ends at row 6.
            Assert.DoesNotContain("周八", text)
            Assert.Contains("No.1001 第1页/共2页", text)
            Assert.Contains("No.1005 第2页/共2页", text)
            ' ChrW(12) is the form feed that pdftotext writes between pages, and exactly two pages
            ' must carry text.
            Assert.Equal(2, text.Split(ChrW(12)).Count(Function(p) p.Trim() <> ""))
        End Using
    End Sub

    <Fact>
    Public Sub LandscapePagesHoldEveryCardAndTheFooter()
        Using h As New Harness()
            h.OpenData()
            h("Radhx").Checked = True
            ' This gives six cards a page, so rows 2 to 10 make nine cards on two pages, with Foot
            ' once on each page.
            h("NUhcot").Value = 2 : h("NUscot").Value = 3 ' 2 down, 3 across
            h.SetPage()
            h.AddObject("Butgt", 2, 2, 300, 40)
            h("TButCdq").PerformClick()
            h.AddObject("Butbt", 10, 50, 150, 30)
            h.Bind(2)
            h("frtex").Text = "2" : h("lrtex").Text = "10"
            h("TabControl3").SelectedIndex = 1
            h("Cheyj").Checked = True : h("Textyj").Text = "Foot"
            h("TButbrowe").PerformClick()
            Dim doc As PrintDocument = h("pDocument"), preview As New PreviewPrintController()
            doc.PrintController = preview
            doc.Print()
            ' A landscape page; the text set with 中 is centred in its box
            Dim page As New Bitmap(preview.GetPreviewPageInfo()(0).Image), ps = doc.DefaultPageSettings, k = page.Width / ps.PaperSize.Width
            Assert.True(page.Width > page.Height)
            ' Collects the x offset of each dark pixel in the 300 x 40 box whose corner lies 2
            ' units inside the margins.
            Dim ink = (From x In Enumerable.Range(0, CInt(300 * k)) From y In Enumerable.Range(0, CInt(40 * k))
                       Where page.GetPixel(CInt((ps.Margins.Left + 2) * k) + x, CInt((ps.Margins.Top + 2) * k) + y).GetBrightness() < 0.5 Select x).ToList()
            ' Centred ink leaves equal gaps on both sides, so leftmost plus rightmost x equals the
            ' box width; with k = 1, ink from 100 to 200 in the 300-wide box gives 0.
            Assert.InRange(ink.Min() + ink.Max() - 300 * k, -10 * k, 10 * k)
            Dim before = Harness.Pdfs()
            h("TButprint").PerformClick()
            Dim text = Harness.PrintedText(before)
            Assert.All({"张三", "李四", "王五", "赵六", "孙七", "周八", "吴九", "郑十", "钱一"}, Sub(n) Assert.Contains(n, text))
            Assert.Equal(2, Regex.Matches(text, "Foot").Count)
            ' pdfinfo -l 9 reports a size for each page up to page 9, and two sizes that are both
            ' wider than tall show the PDF is landscape too.
            Dim info As New ProcessStartInfo("pdfinfo", "-l 9 """ & Harness.Pdfs().Except(before).First() & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Dim sizes = Regex.Matches(Process.Start(info).StandardOutput.ReadToEnd(), "size:\s+(\S+) x (\S+)").Cast(Of Match)()
            Assert.Equal(2, sizes.Count)
            Assert.All(sizes, Sub(m) Assert.True(Val(m.Groups(1).Value) > Val(m.Groups(2).Value)))
        End Using
    End Sub
End Class
