Imports ZXing

Public Class DesignTests

    Private Shared Function Decode(img As Image) As String
        ' ZXing reads a Bitmap copy of the picture. The null-conditional turns "nothing found"
        ' into Nothing rather than an exception.
        Return New BarcodeReader().Decode(New Bitmap(img))?.Text
    End Function

    ''' <summary>The bars along a barcode picture's middle row: N narrow, W wide.</summary>
    Private Shared Function Bars(img As Image) As String
        ' A pixel with brightness below 0.5 counts as a bar. A run is recorded only when a light
        ' pixel ends it, so a bar touching the right edge is not counted.
        Dim b As New Bitmap(img), runs As New List(Of Integer), run = 0
        For x = 0 To b.Width - 1
            If b.GetPixel(x, b.Height \ 2).GetBrightness() < 0.5 Then
                run += 1
            ElseIf run > 0 Then
                runs.Add(run) : run = 0
            End If
        Next
        ' Each run wider than twice the narrowest run is W. For example, runs 2, 6, 2 have minimum
        ' 2, and 6 > 4, giving "NWN".
        Return String.Concat(runs.Select(Function(r) If(r > 2 * runs.Min(), "W", "N")))
    End Function

    <Fact>
    Public Sub PageLayoutSizesThePanelAndRefusesATinyCard()
        Using h As New Harness()
            h("NUhcot").Value = 2 : h("NUscot").Value = 4
            h.SetPage()
            Dim ps = h("ps")
            ' The panel should be half the printable width. For example, a paper width of 827 with
            ' margins of 100 gives (827 − 200) / 2 = 313.5, which CInt rounds to the even 314.
            Assert.Equal(CInt((ps.PaperSize.Width - ps.Margins.Left - ps.Margins.Right) / 2), h("Panemb").Width)
            Assert.True(h("Grogj").Enabled)
            Dim width = Val(h("Texcaw").Text)
            h("NUhjg").Value = 10
            h("Butymset").PerformClick()
            ' Raising NUhjg to 10 must leave less card width in Texcaw.
            Assert.True(Val(h("Texcaw").Text) < width)
            h("Texcaw").Text = "5"
            h("Butymset").PerformClick()
            ' A card width of 5 is refused, and that message must be the only one shown.
            Assert.Equal({"证书尺寸太大或太少"}, h.Shown.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub FillTextBoundToAColumnShowsTheChosenRow()
        Using h As New Harness()
            h.OpenData()
            h.SetPage()
            Dim lab = h.AddObject("Butbt", 10, 10, 120, 30)
            ' One added object gives two controls on the panel.
            Assert.Equal(2, h("Panemb").Controls.Count)
            Assert.True(h("Rec1").Visible)
            h("Numtcrow").Value = 3
            h.Bind(2)
            ' With Numtcrow at 3 and the object bound to column 2, the Tag is expected to be
            ' "B002" and the Text the name in that row.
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
            ' The object starts at Left 2. A left step must not move it lower, while a right step
            ' gives 6, so the step is 4.
            Assert.Equal(2, txt.Left)
            h("Butright").PerformClick()
            Assert.Equal(6, txt.Left)
            h("Raddx").Checked = True
            h("Butright").PerformClick()
            ' In size mode the same right step widens the object by 4, from 100 to 104.
            Assert.Equal(104, txt.Width)
        End Using
    End Sub

    <Fact>
    Public Sub TypedLeftMovesTheObjectAndTheToolbarShowsItsBoxes()
        Using h As New Harness()
            h.SetPage()
            Dim left As ToolStripTextBox = h("Texleft")
            ' Typed before any object is chosen, nothing moves
            left.Text = "20" : h("Textop").Text = "20"
            ' OnLeave is protected, so it is called through reflection to commit the typed text as
            ' leaving the box would.
            left.GetType.GetMethod("OnLeave", Harness.BF).Invoke(left, {EventArgs.Empty})
            Dim txt = h.AddObject("Butgt", 10, 10, 100, 30)
            ' Left 10 shows as "2", and typing 20 gives Left 80, consistent with four pixels per
            ' unit in the box.
            Assert.Equal("2", left.Text)
            left.Text = "20"
            left.GetType.GetMethod("OnLeave", Harness.BF).Invoke(left, {EventArgs.Empty})
            Assert.Equal(80, txt.Left)
            Assert.Equal(left.Size, left.Bounds.Size)
            Dim strip As ToolStrip = h("ToolStrip1")
            ' Every item is expected on the main strip, none pushed into the overflow.
            Assert.All(strip.Items.Cast(Of ToolStripItem), Sub(i) Assert.Equal(ToolStripItemPlacement.Main, i.Placement))
        End Using
    End Sub

    <Fact>
    Public Sub PictureIsChosenAndTheBackgroundSetAndCleared()
        Dim file = IO.Path.Combine(Application.StartupPath, "tscode.jpg")
        Using h As New Harness()
            h.SetPage()
            Dim pic = h.AddObject("Butgp", 10, 10, 50, 50)
            ' FileToOpen is set before each click that opens a file, here first for the picture
            ' and then for the background.
            h.FileToOpen = file
            h("Butp").PerformClick()
            Assert.Equal(file, pic.AccessibleDescription)
            Dim panel As Panel = h("Panemb")
            h.FileToOpen = file
            h("Butrec").PerformClick()
            Assert.NotNull(panel.BackgroundImage)
            ' The background button toggles its caption. After setting an image it reads 清除, and
            ' the next click clears the image and restores 背景.
            Assert.Equal("清除", h("Butrec").Text)
            h("Butrec").PerformClick()
            Assert.Null(panel.BackgroundImage)
            Assert.Equal("背景", h("Butrec").Text)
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
            ' The format string is kept comma-separated in AccessibleDescription. Its first field
            ' is the full-width space that the text shows between characters.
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
            ' The default Standard 2 of 5, which ZXing can't read: start, 1 0 0 1, stop
            Assert.Equal("WWN" & "WNNNW" & "NNWWN" & "NNWWN" & "WNNNW" & "WNW", Bars(bar.Image))
            Dim type As ComboBox = h("comType")
            type.SelectedIndex = 1
            ' A key pressed in the type box, then another text position, keeps the type
            GetType(Control).GetMethod("WndProc", Harness.BF).Invoke(type, {Message.Create(type.Handle, &H102, New IntPtr(13), IntPtr.Zero)})
            h("comDataShow").SelectedIndex = 1
            Assert.Equal("1,1,1,1, ", bar.AccessibleDescription)
            ' Type index 1 gives a code that ZXing reads back as "1001".
            Assert.Equal("1001", Decode(bar.Image))
            Dim qr As PictureBox = h.AddObject("Butew", 10, 100, 100, 100)
            h.Bind(2)
            ' The QR object bound to column 2 must encode the name in the chosen row.
            Assert.Equal("张三", Decode(qr.Image))
            ' Selecting a barcode again shows its column, the first one too
            h.AddObject("Butts", 120, 100, 150, 60)
            h.Bind(2)
            Harness.Mouse(bar, "OnMouseDown", MouseButtons.Left, bar.Width - 2, bar.Height - 2)
            ' A mouse-down just inside the first barcode's lower-right corner selects it again.
            ' Index 0 is expected for its column 1, so Bind(n) maps to index n − 1.
            Assert.Equal(0, h("Combsetdat").SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub PhotoCheckMarksFoundRowsAndClearsThemOnTheNextClick()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "phototest")
        IO.Directory.CreateDirectory(dir)
        For Each n In {"1001", "1003"}
            ' Empty files are enough, since only the names 1001 and 1003 are checked against the
            ' rows.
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
            ' A row whose photo was found is marked blue; row 3 has no photo and is not.
            Assert.Equal(Color.Blue, g.Cell(2, 1).ForeColor)
            Assert.NotEqual(Color.Blue, g.Cell(3, 1).ForeColor)
            h("Butphotest").PerformClick()
            Assert.Equal("检测照片", h("Butphotest").Text)
            ' A second click clears the marks and restores the caption.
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
            ' The two controls present after one AddObject, plus the pasted copy at index 2.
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
            ' The 100 by 150 custom paper gives a 400 by 600 panel, four pixels per unit.
            Assert.Equal(New Size(400, 600), panel.Size)
            ' PaperSize is in hundredths of an inch. Taking 100 as millimetres, 100 / 25.4 × 100 =
            ' 393.7, which rounds to 394.
            Assert.Equal(394, h("ps").PaperSize.Width)
            ' The page setup cancelled twice keeps the margins
            h("Butsetpa").PerformClick()
            Dim margin = h("NUpleft").Value
            h("Butsetpa").PerformClick()
            Assert.Equal(margin, h("NUpleft").Value)
        End Using
    End Sub
End Class
