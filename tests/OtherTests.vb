Imports System.Reflection

Public Class OtherTests
    Const BF As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    <Fact>
    Public Sub ChosenWorkbookIsOpenedDirectlyAfterARestart()
        Using h As New Harness()
            Dim fx As New WindowsApplication1.Formexcel()
            fx.Show()
            Dim t = fx.GetType
            t.GetProperty("Texfile", BF).GetValue(fx).Text = Harness.Workbook()
            t.GetMethod("addsheet", BF).Invoke(fx, Nothing)
            Assert.Equal("人员", t.GetProperty("Comsheet", BF).GetValue(fx).Text)
            t.GetProperty("Butok", BF).GetValue(fx).PerformClick()
            Assert.Equal(Harness.Workbook(), Harness.Module2("fbt"))
            fx.Dispose()
        End Using
        Harness.Module2("fbt") = "" : Harness.Module2("ybt") = "" : Harness.Module2("strConn") = ""
        Using h As New Harness()
            h("TButopen").PerformClick()
            Assert.Empty(h.Shown)
            Assert.Equal(11, h("Grid1").Rows)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingAsksOnlyWhileTheTemplateHasObjects()
        Using h As New Harness()
            h.SetPage()
            h.AddObject("Butgt", 10, 10, 100, 30)
            h.Answer = False
            h.Form.Close()
            Assert.True(h.Form.Visible)
            h.Answer = True
            h("TButnew").PerformClick()
            h.Shown.Clear()
            h.Form.Close()
            Assert.Empty(h.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub PostcodeBoxesShowTheNewCode()
        Using f As New WindowsApplication1.Form2()
            f.Show()
            Dim box As WindowsApplication1.yzbm = f.GetType.GetProperty("Yzbm1", BF).GetValue(f)
            Dim before = Drawn(box)
            Dim redrawn = False
            AddHandler box.Invalidated, Sub() redrawn = True
            f.GetType.GetProperty("Button1", BF).GetValue(f).PerformClick()
            Assert.Equal("123e56", box.bm)
            Assert.True(redrawn)
            Using fresh As New WindowsApplication1.yzbm With {.AutoSize = True, .Font = box.Font, .ForeColor = box.ForeColor, .bm = "123e56"}
                Assert.Equal(box.Size, fresh.Size)
                Assert.Equal(Drawn(fresh), Drawn(box))
            End Using
            Assert.NotEqual(before, Drawn(box))
        End Using
    End Sub

    Private Shared Function Drawn(c As Control) As String
        Using b As New Bitmap(c.Width, c.Height)
            c.DrawToBitmap(b, New Rectangle(Point.Empty, c.Size))
            Return String.Join(",", From y In Enumerable.Range(0, b.Height) From x In Enumerable.Range(0, b.Width) Select b.GetPixel(x, y).ToArgb())
        End Using
    End Function

    <Fact>
    Public Sub RegistrationRefusesACode()
        Using h As New Harness(), z As New WindowsApplication1.ZhuceForm1()
            z.Show()
            z.GetType.GetProperty("TextBox2", BF).GetValue(z).Text = "1234-5678-9ABC"
            z.GetType.GetProperty("Button1", BF).GetValue(z).PerformClick()
            Assert.Contains("注册码错误！", h.Shown)
            Assert.True(z.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub HelpOpensTheHelpFileFromTheProgramFolder()
        ' A stand-in for the desktop's opener records the file it is handed.
        Dim dir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "opener")).FullName
        Dim opener = IO.Path.Combine(dir, "xdg-open"), opened = IO.Path.Combine(dir, "opened")
        IO.File.WriteAllText(opener, "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & ".new && mv " & opened & ".new " & opened & vbLf)
        IO.File.Delete(opened)
        Diagnostics.Process.Start("chmod", "+x " & opener).WaitForExit()
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", dir & ":" & path)
        Try
            Using h As New Harness()
                h.CallForm("HelpMenu_Click", Nothing, EventArgs.Empty)
                Dim waited = 0
                While Not IO.File.Exists(opened) And waited < 100
                    Threading.Thread.Sleep(100) : waited += 1
                End While
                Dim file = IO.File.ReadAllText(opened).Trim()
                Assert.Equal(IO.Path.Combine(Application.StartupPath, "xkdyhelp.chm"), file)
                Assert.True(IO.File.Exists(file))
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Sub
End Class
