''' <summary>
''' Assigns a fixed string to Yzbm1's bm member when Button1 is clicked.
''' </summary>
Public Class Form2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Yzbm1.bm = "123e56"

    End Sub
End Class
