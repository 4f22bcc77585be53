' The start with a company id, and the login.
Public Class InicioTests

    ''' <summary>
    ''' With "1" as the argument, main opens the main window with no login. The frmPrincipal step
    ''' reads the title and top menu texts, then closes the window so main returns.
    ''' </summary>
    <Fact>
    Public Sub ConIdDeEmpresaAbreLaVentanaPrincipalConLaEmpresaCargada()
        Using entorno As New Entorno
            Dim guion As New Guion
            Dim titulo As String = Nothing
            Dim menus As String() = Nothing
            ' gEmpresa is reset first, so Base reflects what main loaded for company 1 and not
            ' what an earlier test left.
            Principal.gEmpresa = New SOLROTIA.DBL.EmpresasSql
            ' Steps are registered in the order their forms should appear; Correr then runs main,
            ' and each step acts on its form.
            guion.Paso(Of frmPrincipal)(Sub(p)
                                            titulo = p.Text
                                            menus = p.MenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray()
                                            p.Close()
                                        End Sub)
            guion.Correr(Sub() Principal.main(New String() {"1"}))

            Assert.StartsWith("SOLROTIA - Módulo de Facturación electrónica local y al exterior - Webservice 2.0 - Ver: ", titulo)
            Assert.Equal(New String() {"Archivos", "Ingreso de Datos", "Ayuda"}, menus)
            Assert.Equal("PRUEBA", Principal.gEmpresa.Base)
            ' wsfex must be the default export service after start-up.
            Assert.Equal("wsfex", Principal.DEFAULT_SERVICIOX)
            Assert.Empty(guion.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub ElLoginConElUsuarioDeLaAyudaYSuClaveAbreLaEmpresa()
        ' Login by way of the help list: company 1, pick a user by double click, then type the
        ' password.
        Using entorno As New Entorno
            Dim guion As New Guion
            Dim abierta As Boolean = False
            Principal.gEmpresa = New SOLROTIA.DBL.EmpresasSql
            guion.Paso(Of frmLogin)(Sub(l)
                                        l.txtEmpresa.Text = "1"
                                        l.cmdBuscarUsuario.PerformClick()
                                    End Sub)
            guion.Paso(Of frmAyuda)(Sub(a)
                                        ' The second row is chosen; the next frmLogin step
                                        ' confirms it is user "2", named "Facturación".
                                        a.grilla.CurrentCell = a.grilla.Rows(1).Cells(0)
                                        Entorno.DobleClic(a.grilla)
                                    End Sub)
            ' The login form comes back after the help closes, with the user filled in from the
            ' chosen row.
            guion.Paso(Of frmLogin)(Sub(l)
                                        Assert.Equal("2", l.txtUsuario.Text)
                                        Assert.Equal("Facturación", l.lblNombreUsuario.Text)
                                        l.txtClave.Text = "factura"
                                        l.cmdAceptar.PerformClick()
                                    End Sub)
            ' Reaching frmPrincipal shows the login was accepted; closing it lets main return.
            guion.Paso(Of frmPrincipal)(Sub(p)
                                            abierta = True
                                            p.Close()
                                        End Sub)
            guion.Correr(Sub() Principal.main(New String() {}))

            Assert.True(abierta)
            ' The company id loaded is 1, the value typed in txtEmpresa.
            Assert.Equal(1, Principal.gEmpresa.Id)
            Assert.Equal("PRUEBA", Principal.gEmpresa.Base)
            Assert.Empty(guion.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub ElLoginRechazaClaveErroneaYEmpresaInexistenteYCancelarTermina()
        Using entorno As New Entorno
            Dim guion As New Guion
            ' With no users of this system the help's grid is empty; a double click there changes
            ' nothing.
            Entorno.Ejecutar("UPDATE Usuarios SET Sistema = @sistema", "@sistema", "REP")
            ' The search is opened with the company box still empty.
            guion.Paso(Of frmLogin)(Sub(l) l.cmdBuscarUsuario.PerformClick())
            guion.Paso(Of frmAyuda)(Sub(a)
                                        Assert.Equal(0, a.grilla.Rows.Count)
                                        Entorno.DobleClic(a.grilla)
                                        a.Close()
                                    End Sub)
            guion.Paso(Of frmLogin)(Sub(l)
                                        ' The double click on the empty grid left the user box
                                        ' empty.
                                        Assert.Equal("", l.txtUsuario.Text)
                                        l.txtEmpresa.Text = "1"
                                        l.txtUsuario.Text = "1"
                                        l.txtClave.Text = "otra"
                                        l.cmdAceptar.PerformClick()
                                        ' A wrong password keeps the login open and clears the
                                        ' password box; this produces the first message.
                                        Assert.True(l.Visible)
                                        Assert.Equal("", l.txtClave.Text)
                                        ' Company 9 with password "admin" produces the second
                                        ' message, and the login again stays open.
                                        l.txtEmpresa.Text = "9"
                                        l.txtClave.Text = "admin"
                                        l.cmdAceptar.PerformClick()
                                        Assert.True(l.Visible)
                                        ' Cancel must end main without opening the main window.
                                        l.cmdCancelar.PerformClick()
                                    End Sub)
            ' Had the main window opened, main would not return and the script would time out.
            guion.Correr(Sub() Principal.main(New String() {}))

            ' Exactly two messages, in this order; the empty-grid double click added none.
            Assert.Equal(New String() {"Usuario o contraseña incorrectos", "La empresa 9 no existe"}, guion.Mensajes)
        End Using
    End Sub
End Class
