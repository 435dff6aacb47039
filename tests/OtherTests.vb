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
            Dim box = f.GetType.GetProperty("Yzbm1", BF).GetValue(f)
            Assert.Equal("345678", box.bm)
            f.GetType.GetProperty("Button1", BF).GetValue(f).PerformClick()
            Assert.Equal("123e56", box.bm)
        End Using
    End Sub
End Class
