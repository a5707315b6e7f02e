''' <summary>
''' Shows the application's title, product name and version from its assembly information, and
''' closes on Aceptar.
''' </summary>
Public Class FormAyuda

    Private Sub FormAyuda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title
        labProducto.Text = My.Application.Info.ProductName
        labVersion.Text = "ver. " & My.Application.Info.Version.ToString
    End Sub

    Private Sub Button_Aceptar_Click(sender As Object, e As EventArgs) Handles Button_Aceptar.Click
        Me.Close()
    End Sub
End Class
