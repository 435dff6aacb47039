''' <summary>
''' Round-trips a design-panel template through a file, and feeds opmb a file that is not a
''' template. Describe turns each tagged Panemb control into one string of type, tag, text, bounds
''' and accessible name and description, so that two panel states compare as string arrays.
''' </summary>
Public Class TemplateTests
    Private Shared Function Describe(panel As Control) As String()
        ' Untagged controls are skipped, so the one control Panemb keeps after TButnew does not
        ' enter the comparison.
        Return panel.Controls.Cast(Of Control).Where(Function(c) c.Tag IsNot Nothing).
            Select(Function(c) String.Join("|", c.GetType.Name, c.Tag, c.Text, c.Bounds, c.AccessibleName, c.AccessibleDescription)).ToArray()
    End Function

    <Fact>
    Public Sub SavedTemplateClearedAndOpenedAgainGivesTheSameObjects()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "template-test.xml")
        Using h As New Harness()
            h.OpenData()
            h("NUhcot").Value = 3
            h.SetPage()
            h.AddObject("Butgt", 10, 10, 100, 30)
            h("TButuline").PerformClick()
            h.AddObject("Butbt", 10, 50, 100, 30)
            h.Bind(2)
            h.AddObject("Butgp", 120, 10, 50, 50)
            h.AddObject("Butbp", 120, 70, 50, 60)
            h.AddObject("Butts", 10, 140, 150, 50)
            h.Bind(1)
            h.AddObject("Butew", 180, 10, 60, 60)
            h.Bind(1)
            h("Chectline").Checked = True : h("Comcutline").SelectedIndex = 2 : h("Cheyb").Checked = True
            Dim panel As Control = h("Panemb")
            Dim before = Describe(panel), size = panel.Size
            h("mbpath") = file
            h("TButsave").PerformClick()
            ' TButnew clears the panel down to a single control, and the options are then unset so
            ' that opmb must restore them from the file.
            h("TButnew").PerformClick()
            Assert.Equal(1, panel.Controls.Count)
            h("Chectline").Checked = False : h("Cheyb").Checked = False
            h.CallForm("opmb", file)
            Assert.True(h("Chectline").Checked And h("Cheyb").Checked)
            Assert.Equal(2, h("Comcutline").SelectedIndex)
            Assert.Equal(before, Describe(panel))
            Assert.Equal(size, panel.Size)
            Assert.Equal(3D, h("NUhcot").Value)
            ' Only one message box is expected across the save, the clear and the load.
            Assert.Equal(1, h.Shown.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AFileThatIsNotATemplateLeavesTheObjects()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "not-a-template.xml")
        IO.File.WriteAllText(file, "姓名,部门")
        Using h As New Harness()
            h.SetPage()
            h.AddObject("Butgt", 10, 10, 100, 30)
            h.CallForm("opmb", file)
            ' The object added earlier stays, so the panel still holds its base control plus that
            ' object.
            Assert.Equal(2, h("Panemb").Controls.Count)
            Assert.StartsWith("不是模板文件", h.Shown.Single())
        End Using
    End Sub
End Class
