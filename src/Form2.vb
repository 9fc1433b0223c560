''' <summary>
''' Fills the About window's two labels with the product name and version.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = Application.ProductName
        Label2.Text = "Version " & Application.ProductVersion
    End Sub
End Class
