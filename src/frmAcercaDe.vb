''' <summary>
''' Fills its labels from the application's assembly information (product name, version prefixed
''' with "Versión", company) when the form loads, and closes the form when the accept button is
''' clicked.
''' </summary>
Public Class frmAcercaDe

    Private Sub frmAcercaDe_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblProducto.Text = My.Application.Info.ProductName
        lblVersion.Text = "Versión " & My.Application.Info.Version.ToString
        lblCompania.Text = My.Application.Info.CompanyName
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Close()
    End Sub

End Class
