Imports System.Reflection
Public Class OtherTests

    <Fact>
    Public Sub ChosenWorkbookIsOpenedDirectlyAfterARestart()
        Using h As New Harness()
            ' Formexcel is driven by hand: the path goes into Texfile, addsheet must list the
            ' sheet in Comsheet, and Butok must store the path in Module2's fbt.
            Dim fx As New WindowsApplication1.Formexcel()
            fx.Show()
            Dim t = fx.GetType
            t.GetProperty("Texfile", Harness.BF).GetValue(fx).Text = Harness.Workbook()
            t.GetMethod("addsheet", Harness.BF).Invoke(fx, Nothing)
            Assert.Equal("人员", t.GetProperty("Comsheet", Harness.BF).GetValue(fx).Text)
            t.GetProperty("Butok", Harness.BF).GetValue(fx).PerformClick()
            Assert.Equal(Harness.Workbook(), Harness.Module2("fbt"))
            fx.Dispose()
        End Using
        ' Even with the three Module2 fields emptied, the restarted form's TButopen is still
        ' expected to open the workbook with no message box and fill 11 grid rows.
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
            ' With Answer False the timer replies No to the close prompt, so the form must stay
            ' visible while the panel holds an object.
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
            Dim box As WindowsApplication1.yzbm = f.GetType.GetProperty("Yzbm1", Harness.BF).GetValue(f)
            Dim before = Drawn(box)
            Dim redrawn = False
            ' A repaint request after Button1 shows that the control redraws itself instead of
            ' only storing bm.
            AddHandler box.Invalidated, Sub() redrawn = True
            f.GetType.GetProperty("Button1", Harness.BF).GetValue(f).PerformClick()
            Assert.Equal("123e56", box.bm)
            Assert.True(redrawn)
            ' A fresh yzbm with the same font, colour and code is the reference, and the box must
            ' match it in size and in every pixel.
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
            ' Joins every pixel's ARGB value row by row, so two drawings compare equal only when
            ' all pixels match.
            Return String.Join(",", From y In Enumerable.Range(0, b.Height) From x In Enumerable.Range(0, b.Width) Select b.GetPixel(x, y).ToArgb())
        End Using
    End Function

    <Fact>
    Public Sub RegistrationRefusesACode()
        Using h As New Harness(), z As New WindowsApplication1.ZhuceForm1()
            z.Show()
            ' The refusal reaches the test through the timer's Shown list, and the form must stay
            ' visible afterwards.
            z.GetType.GetProperty("TextBox2", Harness.BF).GetValue(z).Text = "1234-5678-9ABC"
            z.GetType.GetProperty("Button1", Harness.BF).GetValue(z).PerformClick()
            Assert.Contains("注册码错误！", h.Shown)
            Assert.True(z.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheNameAndVersion()
        Using h As New Harness()
            ' Exactly one dialog is expected, and Single fails if the handler opened none or
            ' several.
            h.CallForm("ATMenu_Click", Nothing, EventArgs.Empty)
            Dim texts = h.Dialogs.Single().Controls.Cast(Of Control).Select(Function(c) c.Text)
            ' My.Application.Info describes the program started, here the test runner
            Dim entry = Reflection.Assembly.GetEntryAssembly()
            Assert.Contains(entry.GetCustomAttribute(Of AssemblyProductAttribute)().Product, texts)
            Assert.Contains("版本 " & entry.GetName().Version.ToString(), texts)
        End Using
    End Sub

    ''' <summary>Runs a menu handler with a stand-in for the desktop's opener that records what it is handed.</summary>
    Private Shared Function Opened(handler As String) As String
        ' A script named xdg-open goes into a temp folder placed first on PATH, so an xdg-open run
        ' by the handler just writes its first argument to the record file.
        Dim dir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "opener")).FullName
        Dim opener = IO.Path.Combine(dir, "xdg-open"), record = IO.Path.Combine(dir, "opened")
        ' Writing to .new and then renaming means the wait below never reads a half-written
        ' record.
        IO.File.WriteAllText(opener, "#!/bin/sh" & vbLf & "echo ""$1"" > " & record & ".new && mv " & record & ".new " & record & vbLf)
        ' Any record left from an earlier call is removed first, so only this handler's argument
        ' is seen.
        IO.File.Delete(record)
        Diagnostics.Process.Start("chmod", "+x " & opener).WaitForExit()
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", dir & ":" & path)
        Try
            Using h As New Harness()
                h.CallForm(handler, Nothing, EventArgs.Empty)
                Dim waited = 0
                ' Polls at most 100 times at 100 ms each, about 10 seconds; if nothing arrives,
                ' ReadAllText below throws.
                While Not IO.File.Exists(record) And waited < 100
                    Threading.Thread.Sleep(100) : waited += 1
                End While
                Assert.True(h.Form.Visible)
                Return IO.File.ReadAllText(record).Trim()
            End Using
        Finally
            ' PATH is restored even when an assertion fails, so later tests see the original
            ' value.
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Function

    <Fact>
    Public Sub HelpAndTheSiteGoToTheDesktopOpener()
        Dim file = Opened("HelpMenu_Click")
        Assert.Equal(IO.Path.Combine(Application.StartupPath, "xkdyhelp.chm"), file)
        Assert.True(IO.File.Exists(file))
        Assert.Equal("http://www.cardmaker-site.example", Opened("TositeMenu_Click"))
    End Sub
End Class
