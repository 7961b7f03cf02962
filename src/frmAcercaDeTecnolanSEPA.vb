Public Class frmAcercaDeTecnolanSEPA

    Private Sub frmAcercaDeTecnolanSEPA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblProducto.Text = My.Application.Info.ProductName
        lblVersion.Text = "Versión " & My.Application.Info.Version.ToString
        lblCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

End Class
