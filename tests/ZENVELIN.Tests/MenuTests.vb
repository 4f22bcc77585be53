' Testeo de conexión, Acerca de..., frmParametros and Salir.
Public Class MenuTests

    <Fact>
    Public Sub TesteoDeConexionInformaSiElServicioResponde()
        Using entorno As New Entorno
            Dim guion As Guion = entorno.EnPrincipal(
                Sub(p)
                    p.TesteoDeConexiónToolStripMenuItem.PerformClick()
                    ' Binding to port 0 lets the system pick a free port; stopping the listener
                    ' leaves nothing on it, so the second test click cannot connect.
                    Dim cerrado As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                    cerrado.Start()
                    Dim puerto As Integer = CType(cerrado.LocalEndpoint, Net.IPEndPoint).Port
                    cerrado.Stop()
                    ' The service address setting is changed, so the second click targets the
                    ' closed port.
                    Global.ZENVELIN.My.MySettings.Default("ZENVELIN_wsw_Service") = "http://127.0.0.1:" & puerto & "/wsfev1/service.asmx"
                    p.TesteoDeConexiónToolStripMenuItem.PerformClick()
                End Sub)

            Assert.Equal(2, guion.Mensajes.Count)
            Assert.Equal("Conección con AFIP establecida.", guion.Mensajes(0))
            ' The failure text is not fixed; it only has to differ from the success text and be
            ' non-empty.
            Assert.NotEqual("Conección con AFIP establecida.", guion.Mensajes(1))
            Assert.NotEmpty(guion.Mensajes(1))
        End Using
    End Sub

    <Fact>
    Public Sub AcercaDeMuestraNombreYVersion()
        Using entorno As New Entorno
            entorno.EnPrincipal(
                Sub(p)
                    Dim a As frmAbout = Entorno.Abrir(Of frmAbout)(p.AcercaDeToolStripMenuItem)
                    Assert.Equal("ZENVELIN", a.lblProducto.Text)
                    ' The version label must read exactly 2.0.0.0.
                    Assert.Equal("Versión 2.0.0.0", a.lblVersion.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SalirCierraElPrograma()
        Using entorno As New Entorno
            Dim guion As New Guion
            ' Were the main window left open, main would not return and the script would time out.
            guion.Paso(Of frmPrincipal)(Sub(p) p.SalirToolStripMenuItem.PerformClick())
            ' The "1" argument skips the login, as in InicioTests, so the first form shown is the
            ' main window.
            guion.Correr(Sub() Principal.main(New String() {"1"}))
        End Using
    End Sub

    <Fact>
    Public Sub ParametrosGuardaYVuelveACargarYSalirPreguntaAntes()
        ' Runs without Entorno; the values go through GetSetting/SaveSetting under
        ' "SOLROTIA_SQL2000", which the Finally deletes.
        Dim guion As New Guion
        guion.Paso(Of frmParametros)(Sub(f)
                                         f.chkCreaCarpetaxCliente.Checked = False
                                         f.lblCarpetaFacPDF.Text = "/facturas/pdf"
                                         f.lblCarpetaAnexoVI.Text = "/facturas/anexo"
                                         ' Saving closes the first dialog without a question,
                                         ' since it produces no message and the second dialog does
                                         ' open.
                                         f.cmdGuardar.PerformClick()
                                     End Sub)
        ' The second dialog must reload the saved values. The "/otra" edit makes Salir ask;
        ' answering No keeps the form open, and Yes closes it.
        guion.Paso(Of frmParametros)(Sub(f)
                                         Assert.False(f.chkCreaCarpetaxCliente.Checked)
                                         Assert.Equal("/facturas/pdf", f.lblCarpetaFacPDF.Text)
                                         Assert.Equal("/facturas/anexo", f.lblCarpetaAnexoVI.Text)
                                         f.lblCarpetaFacPDF.Text = "/otra"
                                         ' Respuesta is the answer given to the next question the
                                         ' form asks.
                                         guion.Respuesta = DialogResult.No
                                         f.cmdSalir.PerformClick()
                                         Assert.True(f.Visible)
                                         guion.Respuesta = DialogResult.Yes
                                         f.cmdSalir.PerformClick()
                                     End Sub)
        Try
            ' As the invoice forms' Parametros button opens it, twice.
            guion.Correr(Sub()
                             Call New frmParametros().ShowDialog()
                             Call New frmParametros().ShowDialog()
                         End Sub)

            ' Both questions come from the second dialog's two Salir clicks.
            Assert.Equal(New String() {"Desea salir sin guardar los cambios?", "Desea salir sin guardar los cambios?"}, guion.Mensajes)
            ' Key CarpetaxCliente holds the PDF folder, and the discarded "/otra" edit was never
            ' stored.
            Assert.Equal("/facturas/pdf", GetSetting("SOLROTIA_SQL2000", "Parametros", "CarpetaxCliente"))
        Finally
            ' Runs even if an assert fails, so no saved values carry over to later runs.
            DeleteSetting("SOLROTIA_SQL2000")
        End Try
    End Sub
End Class
