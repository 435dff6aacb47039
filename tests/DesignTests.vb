Imports ZXing

Public Class DesignTests
    Private Shared Function Decode(img As Image) As String
        Return New BarcodeReader().Decode(New Bitmap(img))?.Text
    End Function

    <Fact>
    Public Sub PageLayoutSizesThePanelAndRefusesATinyCard()
        Using h As New Harness()
            h("NUhcot").Value = 2 : h("NUscot").Value = 4
            h.SetPage()
            Dim ps = h("ps")
            Assert.Equal(CInt((ps.PaperSize.Width - ps.Margins.Left - ps.Margins.Right) / 2), h("Panemb").Width)
            Assert.True(h("Grogj").Enabled)
            h("Texcaw").Text = "5"
            h("Butymset").PerformClick()
            Assert.Equal({"证书尺寸太大或太少"}, h.Shown.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub FillTextBoundToAColumnShowsTheChosenRow()
        Using h As New Harness()
            h.OpenData()
            h.SetPage()
            Dim lab = h.AddObject("Butbt", 10, 10, 120, 30)
            Assert.Equal(2, h("Panemb").Controls.Count)
            Assert.True(h("Rec1").Visible)
            h("Numtcrow").Value = 3
            h.Bind(2)
            Assert.Equal("B002", lab.Tag)
            Assert.Equal("李四", lab.Text)
            Assert.Equal("姓名", h("Labcolname").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ArrowStepsMoveTheObjectButNotOffTheCard()
        Using h As New Harness()
            h.SetPage()
            Dim txt = h.AddObject("Butgt", 2, 20, 100, 30)
            h("Radwz").Checked = True
            h("Butleft").PerformClick()
            Assert.Equal(2, txt.Left)
            h("Butright").PerformClick()
            Assert.Equal(6, txt.Left)
            h("Raddx").Checked = True
            h("Butright").PerformClick()
            Assert.Equal(104, txt.Width)
        End Using
    End Sub

    <Fact>
    Public Sub TextFormatIsKeptInTheFormatString()
        Using h As New Harness()
            h.SetPage()
            h("TButuline").PerformClick()
            Assert.Equal({"请先选择一个对象，再设置"}, h.Shown.ToArray())
            Dim txt = h.AddObject("Butgt", 10, 10, 150, 30)
            h("TButuline").PerformClick()
            h("dqrb").PerformClick()
            h("zjjtsm3").PerformClick()
            Assert.Equal("　,T,F,8", txt.AccessibleDescription)
            Assert.Equal("固　定　文　本", txt.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BarcodeAndQrObjectsShowTheirRowsCodes()
        Using h As New Harness()
            h.OpenData()
            h.SetPage()
            Dim bar As PictureBox = h.AddObject("Butts", 10, 10, 200, 80)
            h.Bind(1)
            h("comType").SelectedIndex = 1
            Assert.Equal("1,2,1,1, ", bar.AccessibleDescription)
            Assert.Equal("1001", Decode(bar.Image))
            Dim qr As PictureBox = h.AddObject("Butew", 10, 100, 100, 100)
            h.Bind(2)
            Assert.Equal("张三", Decode(qr.Image))
        End Using
    End Sub

    <Fact>
    Public Sub PhotoCheckMarksFoundRowsAndClearsThemOnTheNextClick()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "phototest")
        IO.Directory.CreateDirectory(dir)
        For Each n In {"1001", "1003"}
            IO.File.WriteAllText(IO.Path.Combine(dir, n & ".jpg"), "")
        Next
        Using h As New Harness()
            h.OpenData()
            h.SetPage()
            h.AddObject("Butbp", 10, 10, 60, 80)
            h("Texphdir").Text = dir
            h("Comcol").SelectedIndex = 1
            h("Comkzm").SelectedIndex = 0
            h("Butphotest").PerformClick()
            Assert.Contains("找到照片[2", h.Shown(1))
            Assert.Contains("未找到照片[3]", h.Shown(1))
            Dim g = h("Grid1")
            Assert.Equal(Color.Blue, g.Cell(2, 1).ForeColor)
            Assert.NotEqual(Color.Blue, g.Cell(3, 1).ForeColor)
            h("Butphotest").PerformClick()
            Assert.Equal("检测照片", h("Butphotest").Text)
            Assert.NotEqual(Color.Blue, g.Cell(2, 1).ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub CopyThenPasteMakesASecondObject()
        Using h As New Harness()
            h.SetPage()
            Dim txt = h.AddObject("Butgt", 10, 10, 100, 30)
            h("TButcopy").PerformClick()
            h("TButpase").PerformClick()
            Dim panel As Control = h("Panemb")
            Assert.Equal(3, panel.Controls.Count)
            Dim copy = panel.Controls(2)
            Assert.Equal(txt.Tag, copy.Tag)
            Assert.Equal(txt.Text, copy.Text)
            Assert.Equal(txt.Size, copy.Size)
        End Using
    End Sub
    <Fact>
    Public Sub LandscapeTurnsThePanelAndACustomSizeSetsThePaper()
        Using h As New Harness()
            h("Radhx").Checked = True
            h("Bupaok").PerformClick()
            Dim panel As Control = h("Panemb")
            Assert.True(panel.Width > panel.Height)
            Assert.True(h("ps").Landscape)
            h("Chezdypa").Checked = True
            h("Texw").Text = "100" : h("Texh").Text = "150"
            h("Radzx").Checked = True
            h("Bupaok").PerformClick()
            Assert.Equal(New Size(400, 600), panel.Size)
            Assert.Equal(394, h("ps").PaperSize.Width)
        End Using
    End Sub
End Class
