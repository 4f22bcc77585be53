''' <summary>
''' Asks company, user and password when the program starts without a company id. Principal reads
''' loginSucceeded after ShowDialog; on success Principal.gEmpresa holds the company.
''' </summary>
Public Class frmLogin
    Public loginSucceeded As Boolean = False

    Private Sub cmdBuscarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarUsuario.Click
        Dim ayuda As New frmAyuda
        ayuda.Ayudade = SOLROTIA.Framework.Tipos.eAyuda.Personal
        ayuda.ShowDialog()
        ' frmAyuda ends by hiding itself; under Mono that leaves this form disabled.
        Me.Enabled = True
        ' Closing the help without a double click leaves Id at 0 and the field as it was.
        If ayuda.Id <> 0 Then
            txtUsuario.Text = CStr(ayuda.Id)
            lblNombreUsuario.Text = ayuda.Nombre
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Dim usuario As New SOLROTIA.DBL.Usuarios

        Principal.gEmpresa.Id = CInt(Val(txtEmpresa.Text))
        Principal.gEmpresa.Sistema = Principal.SistemaSolrotia
        If Not Principal.gEmpresa.BuscarPorID() Then
            MsgBox("La empresa " & txtEmpresa.Text & " no existe", MsgBoxStyle.Exclamation, Application.ProductName)
            Exit Sub
        End If

        usuario.Id = CInt(Val(txtUsuario.Text))
        usuario.Clave = txtClave.Text
        If Not usuario.Validar() Then
            MsgBox("Usuario o contraseña incorrectos", MsgBoxStyle.Exclamation, Application.ProductName)
            txtClave.Clear()
            Exit Sub
        End If

        loginSucceeded = True
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        loginSucceeded = False
        Me.Close()
    End Sub
End Class
