''' <summary>
''' Tests the data tab through the form's own controls: opening a workbook (first a file that is not
''' one), filtering rows by a column value, and counting each value of a column. Each test builds a
''' Harness and reaches controls by name through it. It loads the sample sheet with OpenData, then
''' checks grid cells and the messages collected in Shown. Module fields are set and read through
''' Harness.Module2.
''' </summary>
Public Class DataTests
    <Fact>
    Public Sub OpenShowsTheSheetWithCaptionsInRowOneAndFillsTheColumnLists()
        Using h As New Harness()
            ' The temp file holds plain text, so opening it must fail. Exactly one message is
            ' expected, and opexce must stay False.
            Dim bad = IO.Path.GetTempFileName()
            IO.File.WriteAllText(bad, "not a workbook")
            Harness.Module2("opexce") = False
            Harness.Module2("fbt") = bad : Harness.Module2("ybt") = "人员" : Harness.Module2("strConn") = "test"
            h("TButopen").PerformClick()
            Assert.Single(h.Shown)
            Assert.False(Harness.Module2("opexce"))
            h.OpenData()
            Dim g = h("Grid1")
            ' Eleven rows are row 0, the caption row 1 and nine data rows, matching the 4 + 3 + 2
            ' department counts in the statistics test.
            Assert.Equal(11, g.Rows)
            Assert.Equal("姓名", g.Cell(1, 2).Text)
            Assert.Equal("张三", g.Cell(2, 2).Text)
            Assert.Equal(New Object() {"编号", "姓名", "部门", "分数"}, CType(h("Comxm1"), ComboBox).Items.Cast(Of Object).ToArray())
            Assert.Equal(5, h("Comcol").Items.Count)
            Assert.Equal("3.部门", h("ConMen").Items(2).Text)
            Assert.Equal("2", h("frtex").Text)
            Assert.Equal("6", h("lrtex").Text)
            Assert.True(Harness.Module2("opexce"))
        End Using
    End Sub

    <Fact>
    Public Sub FilterShowsOnlyMatchingRowsWithTheirCountAndAllShowsThemAgain()
        Using h As New Harness()
            h.OpenData()
            h("TabControl1").SelectedIndex = 1
            h("Comxm1").SelectedIndex = 2
            Assert.True(h("Comvu1").Items.Contains("销售部"))
            h("Comgx1").SelectedIndex = 2
            h("Comvu1").Text = "销售部"
            h("Butsx").PerformClick()
            Dim g = h("Grid1")
            ' Six rows leave rows 2 to 5 for the four matching records, the same 4 shown in
            ' brackets in the group caption.
            Assert.Equal(6, g.Rows)
            Assert.Equal("部门", g.Cell(1, 3).Text)
            For r = 2 To 5
                Assert.Equal("销售部", g.Cell(r, 3).Text)
            Next
            Assert.Contains("[4]", h("Grosx").Text)
            h("Butall").PerformClick()
            Assert.Equal(11, g.Rows)
            Assert.Equal("筛选", h("Grosx").Text)
        End Using
    End Sub

    <Fact>
    Public Sub IncompleteFilterLeavesTheTable()
        Using h As New Harness()
            h.OpenData()
            h("TabControl1").SelectedIndex = 1
            h("Comxm1").SelectedIndex = 2
            h("Butsx").PerformClick()
            ' Comgx1 and Comvu1 are left unset, so only the message is expected and all 11 rows
            ' stay.
            Assert.Equal({"筛选条件没有设置完整！"}, h.Shown.ToArray())
            Assert.Equal(11, h("Grid1").Rows)
        End Using
    End Sub

    <Fact>
    Public Sub StatisticsCountEachValueOfTheColumn()
        Using h As New Harness()
            h.OpenData()
            h("TabControl1").SelectedIndex = 1
            h("Buttj").PerformClick()
            Assert.Equal({"请先设置统计分组，再统计！"}, h.Shown.ToArray())
            h("Comtj").SelectedIndex = 2
            h("Buttj").PerformClick()
            Dim g = h("Grid1")
            Dim counts As New Dictionary(Of String, String)
            ' After counting, each row from 2 to the last holds one distinct value in column 1 and
            ' its count in column 2.
            For r = 2 To g.Rows - 1
                counts(g.Cell(r, 1).Text) = g.Cell(r, 2).Text
            Next
            Assert.Equal("4", counts("销售部"))
            Assert.Equal("3", counts("技术部"))
            Assert.Equal("2", counts("财务部"))
            Assert.Equal(3, counts.Count)
        End Using
    End Sub
End Class
