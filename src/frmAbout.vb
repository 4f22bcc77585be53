Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The program's own assembly, so the text is the same whoever starts the form.
        Dim info As New ApplicationServices.AssemblyInfo(GetType(frmAbout).Assembly)
        Me.Text = "Acerca de " & info.ProductName
        lblProducto.Text = info.ProductName
        lblVersion.Text = "Versión " & info.Version.ToString
        lblDescripcion.Text = info.Description
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Me.Close()
    End Sub
End Class
