''' <summary>
''' Shows the application's product name and version in Label1 when loaded; Button1 closes the
''' window.
''' </summary>
Public Class about
    Private Sub about_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
