''' <summary>
''' Checks what Form1's Load leaves behind: a Compaper list starting with A4, fixed item counts in
''' comType, Combodq and Comgx1, and a single control on Panemb.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub LoadFillsPaperListAndBarcodeTypes()
        Using h As New Harness()
            Assert.True(h("Compaper").Items.Count > 0)
            Assert.Equal("A4", h("Compaper").Items(0))
            Assert.Equal(33, h("comType").Items.Count)
            Assert.Equal(9, h("Combodq").Items.Count)
            Assert.Equal(6, h("Comgx1").Items.Count)
            Assert.Equal(1, h("Panemb").Controls.Count)
        End Using
    End Sub
End Class
