''' <summary>
''' Fills the About dialog's two labels with the application's product name and version when it
''' loads.
''' </summary>
Public Class Aboutform

    Private Sub Aboutform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.ProductName
        Label2.Text = "版本 " & My.Application.Info.Version.ToString()
    End Sub
End Class
